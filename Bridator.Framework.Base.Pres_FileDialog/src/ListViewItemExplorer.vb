' Represents one folder or file row of a ListView. The item keeps the full path, derives the short
' name from it, and uses that name as the Text and Name of the item. Date, attributes and size are
' plain values the caller fills in after construction. ListViewItemComparer reads Size when
' sorting column 3.
Imports System.ComponentModel
Imports System.IO

Friend Class ListViewItemExplorer
    Inherits ListViewItem

#Region "Enumeratori"

    Friend Enum enElementType
        Folder
        File
    End Enum

#End Region

#Region "Variabili private"

    Private _enType As enElementType
    Private _strFullName As String
    Private _strName As String
    Private _dtmLastModified As Date
    Private _objAttributes As FileAttributes
    Private _lngSize As Long
    Private _strTypeDescription As String

#End Region

#Region "Costruttori"

    ''' <summary>
    ''' _enType has to be set before FullName, because the FullName setter chooses how to cut the
    ''' name based on the type.
    ''' </summary>
    Public Sub New(ByVal enType As enElementType, ByVal strFullName As String)

        _enType = enType
        Me.FullName = strFullName

    End Sub

#End Region

#Region "Proprietà della classe"

    Public ReadOnly Property Type() As enElementType

        Get

            Return _enType

        End Get

    End Property

    Public Property FullName() As String

        Get

            Return _strFullName

        End Get

        Set(ByVal value As String)

            _strFullName = value

            ' A folder takes the text after the last separator, so C:\Data\Reports gives Reports.
            ' A path that ends in a separator gives an empty name.
            If _enType = enElementType.Folder Then

                _strName = _strFullName.Substring(_strFullName.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)

            Else

                _strName = System.IO.Path.GetFileName(_strFullName)

            End If

            _strTypeDescription = GestSystem.GetTypeDescription(_strFullName)

            ' Text is what the ListView shows and Name is the key used by lookups by key, so both
            ' follow the short name whenever FullName changes.
            MyBase.Text = _strName
            MyBase.Name = _strName

        End Set

    End Property

    Public ReadOnly Property ItemName() As String

        Get

            Return _strName

        End Get

    End Property

    ''' <summary>
    ''' A file C:\a\report.tar.gz gives .gz here and report.tar from NameWithoutExtension. A folder
    ''' gives an empty extension and its whole short name.
    ''' </summary>
    Public ReadOnly Property Extension() As String

        Get

            If Me.Type = enElementType.Folder Then

                Return String.Empty

            Else

                Return Path.GetExtension(_strFullName)

            End If

        End Get

    End Property

    Public ReadOnly Property NameWithoutExtension() As String

        Get

            If Me.Type = enElementType.Folder Then

                Return _strName

            Else

                Return Path.GetFileNameWithoutExtension(_strFullName)

            End If

        End Get

    End Property

    Public Property LastModified() As Date

        Get

            Return _dtmLastModified

        End Get

        Set(ByVal value As Date)

            _dtmLastModified = value

        End Set

    End Property

    Public Property Attributes() As FileAttributes

        Get

            Return _objAttributes

        End Get

        Set(ByVal value As FileAttributes)

            _objAttributes = value

        End Set

    End Property

    ''' <summary>
    ''' Stays 0 until the caller sets it. Sorting on column 3 uses this value.
    ''' </summary>
    Public Property Size() As Long

        Get

            Return _lngSize

        End Get

        Set(ByVal value As Long)

            _lngSize = value

        End Set

    End Property

    Public Property TypeDescription() As String

        Get

            Return _strTypeDescription

        End Get

        Set(ByVal value As String)

            _strTypeDescription = value

        End Set

    End Property

#End Region

End Class
