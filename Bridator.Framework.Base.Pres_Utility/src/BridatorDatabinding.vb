Imports System.Data
Imports System.Windows.Forms
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Classe per la gestione del binding nelle form da dataset.
''' </summary>
''' <remarks>Gestisce soltanto dataset fortemente tipizzati.</remarks>
Public Class BridatorDatabinding

#Region "Metodi pubblici"

    ''' <summary>
    ''' Metodo per il settaggio del Binding per Dataset <VAR />, per la gestione delle TAB della Form.
    ''' </summary>
    ''' <param name="frmForm">Form da agganciare al Dataset <VAR />.</param>
    ''' <param name="dsGenerico">Dataset da collegare alla Form.</param>
    ''' <param name="strNomeTab">Tabella da gestire nella Form.</param>
    ''' <returns>L'indice della Tab aperta o -1 se non ci sono tab disponibili.</returns>
    ''' <remarks>Utilizzato per gestire il Binding nelle form con Dataset con più di una tabella.</remarks>
    Public Shared Function GetBindingPosition(ByVal frmForm As Form, ByVal dsGenerico As DataSetBase, ByVal strNomeTab As String) As Integer

        ' Position counts only rows shown by the binding, which leaves deleted rows out, while
        ' Rows keeps them. Adding 1 turns it into a countdown of visible rows. A Position of
        ' -1 gives 0 and returns -1.
        Dim intBindPosition As Integer = frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).Position + 1
        Dim intI As Integer
        Dim intIndex As Integer = -1

        ' Se mancano Dati
        If intBindPosition = 0 Then
            Return intIndex
        End If

        ' Example: states Unchanged, Deleted, Added with Position 1 give a count of 2. Row 0
        ' takes it to 1, row 1 is skipped, and row 2 takes it to 0, so index 2 is returned.
        For intI = 0 To dsGenerico.Tables(strNomeTab).Rows.Count - 1

            With dsGenerico.Tables(strNomeTab).Rows(intI)

                If .RowState <> DataRowState.Deleted AndAlso .RowState <> DataRowState.Detached Then
                    intBindPosition = intBindPosition - 1
                End If

                If intBindPosition = 0 Then
                    intIndex = intI
                    Exit For
                End If

            End With

        Next

        ' The result indexes Rows, deleted rows included. It is also -1 when the countdown
        ' never reaches zero.
        Return intIndex

    End Function

    ''' <summary>
    ''' Metodo per il settaggio del Binding per Dataset <VAR />, per la gestione delle TAB della Form.
    ''' </summary>
    ''' <param name="frmForm">Form da agganciare al Dataset <VAR />.</param>
    ''' <param name="dsGenerico">Dataset da collegare alla Form.</param>
    ''' <param name="strNomeTab">Tabella da gestire nella Form.</param>
    ''' <param name="drw">DataRow attuale</param>
    ''' <returns>Il caso di binding applicato (1-4).</returns>
    ''' <remarks>Utilizzato per gestire il Binding nelle form con Dataset con più di una tabella.</remarks>
    Public Shared Function SetBindingPosition(ByVal frmForm As Form, ByVal dsGenerico As DataSetBase, ByVal strNomeTab As String, ByVal drw As DataRow) As Integer

        ' The four flags split the two positions into cases that cannot overlap, so exactly
        ' one block below runs and intUsed is always set.
        Dim intPosition As Integer = frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).Position
        Dim intPositionNew As Integer = CalcNewPosition(dsGenerico, strNomeTab, drw)
        Dim bolSuspend As Boolean = False
        Dim bolResume As Boolean = False
        Dim bolEnd As Boolean = False
        Dim bolEndSuspend As Boolean = False

        ' CASI
        ' *** -1 / -1 = SUSPEND
        ' *** -1 / 0  = RESUME
        ' *** 0  / -1 = END -> SUSPEND
        ' *** 0  / 0  = END -> RESUME

        bolSuspend = (intPosition = -1) And (intPositionNew = -1)
        bolResume = (intPosition = -1) And (intPositionNew <> -1)
        bolEnd = (intPosition <> -1) And (intPositionNew = -1)
        bolEndSuspend = (intPosition <> -1) And (intPositionNew <> -1)

        Dim intUsed As Integer

        If bolSuspend = True Then

            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).SuspendBinding()
            intUsed = 1

        End If

        If bolResume = True Then

            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).ResumeBinding()
            intUsed = 2

        End If

        If bolEnd = True Then

            ' Pending edits on the current row are committed before binding is suspended or
            ' resumed.
            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).EndCurrentEdit()
            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).SuspendBinding()
            intUsed = 3

        End If

        If bolEndSuspend = True Then

            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).EndCurrentEdit()
            frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).ResumeBinding()
            intUsed = 4

        End If

        ' The position is applied only after the binding state changes. A -1 from
        ' CalcNewPosition is passed on as is.
        frmForm.BindingContext(dsGenerico, dsGenerico.Tables(strNomeTab).TableName).Position = intPositionNew
        Return intUsed

    End Function

#End Region

#Region "Metodi privati"

    ''' <summary>
    ''' Metodo per il calcolo delle nuova Posizione del Datarow.
    ''' </summary>
    ''' <param name="dsGenerico">Dataset da collegare alla Form.</param>
    ''' <param name="strNomeTab">Tabella da gestire nella Form.</param>
    ''' <param name="drw">DataRow attuale</param>
    ''' <returns>La nuova posizione del DataRow o -1 se non trovato.</returns>
    ''' <remarks>Utilizzato per gestire il Binding nelle form con Dataset con più di una tabella.</remarks>
    Private Shared Function CalcNewPosition(ByVal dsGenerico As DataSetBase, ByVal strNomeTab As String, ByVal drw As DataRow) As Integer

        Dim intI As Integer,
            intIndex As Integer = -1,
            intNewPosition As Integer = -1

        ' A missing row means no position, which makes SetBindingPosition either suspend, or
        ' end the edit and then suspend.
        If drw Is Nothing Then
            Return intNewPosition
        End If

        If dsGenerico.Tables(strNomeTab).Rows.Count > 0 Then

            ' This is the inverse of GetBindingPosition. Only rows that are neither Deleted
            ' nor Detached are counted, so the result is the row's place in the bound view.
            ' Example: Deleted, A, B with drw = B gives 1.
            For intI = 0 To dsGenerico.Tables(strNomeTab).Rows.Count - 1

                With dsGenerico.Tables(strNomeTab).Rows(intI)

                    ' Il Record deve essere diverso da Deleted e Detached
                    If .RowState <> DataRowState.Deleted AndAlso .RowState <> DataRowState.Detached Then
                        intIndex = intIndex + 1

                        ' Se trovo il Record
                        If .Equals(drw) = True Then
                            intNewPosition = intIndex
                            Exit For
                        End If

                    End If

                End With

            Next

        End If

        Return intNewPosition

    End Function

#End Region

End Class
