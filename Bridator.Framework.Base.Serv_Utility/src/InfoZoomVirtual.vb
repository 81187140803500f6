' Serializable paging state for a virtual zoom list: the row requested now and last time, page
' size, a row-count request flag, and three Conditions sets kept for the query. Setting
' CurrentRowDataRequested compares the new value with LastRowDataRequested and derives Scroll.
' LastRowDataRequested must therefore hold the previous position before the current row is set.
' Nothing in this class moves the current value into LastRowDataRequested.
Imports Bridator.Framework.Base.Serv_DefBase
<Serializable()> Public Class InfoZoomVirtual

    Enum enumScroll
        None
        PageUP
        PageDOWN
        ScroolBar
    End Enum

    Private _bolInsertSelect As Boolean = False
    Private _intLastRowDataRequested As Integer = 0


    Private _intCurrentRowDataRequested As Integer = 0
    Private _objScroll As enumScroll

    ''' <summary>
    ''' The setter classifies the move against the last row: a jump larger than DefaultTop (100), or
    ''' 102 when moving backward, is a scrollbar move; smaller moves are PageDOWN or PageUP, and no
    ''' move is None.
    ''' </summary>
    Public Property CurrentRowDataRequested() As Integer
        Get
            Return _intCurrentRowDataRequested
        End Get
        Set(ByVal Value As Integer)
            _intCurrentRowDataRequested = Value

            ' Imposto lo scroolbar in base allo spostamento richiesto
            Dim intTOPDef As Integer
            intTOPDef = DefaultTop
            If _intLastRowDataRequested > _intCurrentRowDataRequested Then _
                    intTOPDef = intTOPDef + 2

            ' Example: last 300, current 150 gives distance 150 > 102, so ScroolBar; last 300,
            ' current 199 gives 101 ≤ 102, so PageUP; last 100, current 201 gives 101 > 100, so
            ' ScroolBar.
            If Math.Abs(_intCurrentRowDataRequested - _intLastRowDataRequested) > intTOPDef Then
                _objScroll = enumScroll.ScroolBar
            Else
                If _intCurrentRowDataRequested > _intLastRowDataRequested Then
                    _objScroll = enumScroll.PageDOWN
                ElseIf _intCurrentRowDataRequested = _intLastRowDataRequested Then
                    _objScroll = enumScroll.None
                ElseIf _intCurrentRowDataRequested < _intLastRowDataRequested Then
                    _objScroll = enumScroll.PageUP

                End If
            End If
        End Set
    End Property

    Public Property InsertSelect() As Boolean
        Get
            Return _bolInsertSelect
        End Get
        Set(ByVal Value As Boolean)
            _bolInsertSelect = Value
        End Set
    End Property

    Public Property LastRowDataRequested() As Integer
        Get
            Return _intLastRowDataRequested
        End Get
        Set(ByVal Value As Integer)
            _intLastRowDataRequested = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds None, the enum's zero value, until CurrentRowDataRequested is first set.
    ''' </summary>
    Public ReadOnly Property Scroll() As enumScroll
        Get
            Return _objScroll
        End Get
    End Property

    Private _bolRequestCountRow As Boolean = False
    Public Property RequestCountRow() As Boolean
        Get
            Return _bolRequestCountRow
        End Get
        Set(ByVal Value As Boolean)
            _bolRequestCountRow = Value
        End Set
    End Property


    ''' <summary>
    ''' Starts at DefaultTop; changing Top does not alter the threshold the CurrentRowDataRequested
    ''' setter uses, which always reads DefaultTop.
    ''' </summary>
    Private _intTOP As Integer = DefaultTop
    Property Top() As Integer
        Get
            Return _intTOP
        End Get
        Set(ByVal Value As Integer)
            _intTOP = Value
        End Set
    End Property
    ''' <summary>
    ''' Always 100, assigned through the property name, which acts as the implicit return variable.
    ''' </summary>
    ReadOnly Property DefaultTop() As Integer
        Get
            DefaultTop = 100
        End Get
    End Property


    Private _objWCond As Conditions
    Public Property objWCond() As Conditions
        Get
            Return _objWCond
        End Get
        Set(ByVal Value As Conditions)
            _objWCond = Value
        End Set
    End Property

    Private _objWCondOnScrool As Conditions
    Public Property objWCondOnScrool() As Conditions
        Get
            Return _objWCondOnScrool
        End Get
        Set(ByVal Value As Conditions)
            _objWCondOnScrool = Value
        End Set
    End Property

    Private _objWCondSearch As Conditions
    Public Property objWCondSearch() As Conditions
        Get
            Return _objWCondSearch
        End Get
        Set(ByVal Value As Conditions)
            _objWCondSearch = Value
        End Set
    End Property


End Class
