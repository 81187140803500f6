''' <summary>
''' A selection form whose txtAzienda button opens the shared frmGriglia lookup dialog: it lists the
''' doctors of the current structure when SceltaMenu is 2, and Proprietari records otherwise. The
''' mode must be set before the form loads, since Load picks the label text from it. impostaScelta
''' and the public field both hold the mode, but only the property raises queryChanged. After the
''' dialog closes, the chosen row is read from RigaGriglia, and a first cell of 0 is taken to mean
''' nothing was chosen.
''' </summary>
Public Class frmSelezionaStruttura
    Public Event queryChanged As EventHandler
    Public Property impostaScelta As Integer
        Get
            Return SceltaMenu
        End Get
        Set(ByVal value As Integer)
            SceltaMenu = value
            ' Raised on every set, even when the new value equals the old one.
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property
    ''' <summary>
    ''' Writing this field directly changes the mode without raising queryChanged.
    ''' </summary>
    Public SceltaMenu As Integer
    Private Sub txtAzienda_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim Codice As String = ""
        Select Case SceltaMenu
            Case 2
                Dim query As String
                query = "SELECT [idMedico],[Nominativo] FROM [MediciStruttura] inner join Proprietari on MediciStruttura.IdStruttura=Proprietari.IdProprietario"
                ' The structure id is joined into the SQL text, so the list shows only the doctors
                ' linked to the current Struttura.
                query = query & " Where MediciStruttura.IdStruttura=" & Struttura.IdStruttura
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280)
                AddColumnsGridRicerca(2, "Id", "idMedico", 0, , , , False)
                frmGriglia.nomefileVisualizzazione = "lstMedici"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()
                ' Integer.Parse needs the first cell to hold a number. Here that cell holds the
                ' doctor id and the second holds the name.
                If Integer.Parse(RigaGriglia(0)) <> 0 Then
                    Utente.IdMedico = CLng(RigaGriglia(0))
                    txtAzienda.Text = RigaGriglia(1)
                End If
            ' Any value other than 2, including the default 0, leads to the Proprietari lookup.
            Case Else
                Dim query As String
                query = "SELECT [idProprietario],[Codice],[RagioneSociale],[Indirizzo],[Cap],[Localita],[Pr],[PIva],[CFProprietario],[NomeTitolare],[CFTitolare],"
                query = query & "[CodiceRegione],[CodiceAsl],[CodiceSSA],[TipoProprietario]"
                query = query & " FROM [Proprietari]"

                AddColumnsGridRicerca(0, "Codice", "Codice", 80)
                AddColumnsGridRicerca(1, "RagioneSociale", "RagioneSociale", 200)
                AddColumnsGridRicerca(2, "Indirizzo", "Indirizzo", 300)
                AddColumnsGridRicerca(3, "Cap", "Cap", 50)
                AddColumnsGridRicerca(4, "Località", "Localita", 150)
                AddColumnsGridRicerca(5, "Pr", "Pr", 50)
                AddColumnsGridRicerca(6, "P. Iva", "PIva", 150)
                AddColumnsGridRicerca(7, "C.F.Struttura", "CFProprietario", 150, , , , False)
                AddColumnsGridRicerca(8, "Nome Titolare", "NomeTitolare", 150, , , , False)
                AddColumnsGridRicerca(9, "Cod.Fisc.Tit.", "CFTitolare", 150, , , , False)
                AddColumnsGridRicerca(10, "C.Reg.", "CodiceRegione", 90, , , , False)
                AddColumnsGridRicerca(11, "Cod.ASL", "CodiceAsl", 90, , , , False)
                AddColumnsGridRicerca(12, "Cod.SSA", "CodiceSSA", 90, , , , False)
                AddColumnsGridRicerca(13, "Id", "idProprietario", 0, , , , False)
                frmGriglia.nomefileVisualizzazione = "lstStrutture"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()
                If Integer.Parse(RigaGriglia(0)) <> 0 Then
                    ' The chosen id is passed as a Long to Leggi_Struttura before the text box is
                    ' filled.
                    Leggi_Struttura(CLng(RigaGriglia(0)))
                    ' In this branch the third cell, not the second, supplies the displayed text.
                    txtAzienda.Text = RigaGriglia(2)
                End If
        End Select
    End Sub

    Private Sub frmSelezionaStruttura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Read only once at load, so a later change of mode leaves the label unchanged.
        Select Case SceltaMenu
            Case 2
                lbl.Text = "Selezionare il medico "
            Case Else
                lbl.Text = "Selezionare la struttura "
        End Select
    End Sub
End Class
