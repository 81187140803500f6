Imports Bridator.Framework.Base.Serv_DefBase

Namespace Global.Bridator.Framework.Base.Serv_Messaggi

  ''' <summary>
  ''' Carica il catalogo dei messaggi del framework (Messaggi.txt, risorsa incorporata: una riga
  ''' per messaggio, campi separati da tabulazione) nella tabella S520Messaggi del dataset.
  ''' </summary>
  Public Class LoadMessaggiDesing

    Private Const _strTABELLA As String = "S520Messaggi"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Aggiunge o aggiorna una riga per ogni messaggio del catalogo. Se il dataset non ha la
    ''' tabella S520Messaggi, la crea con le sue colonne e la chiave PK_ID.
    ''' </summary>
    Public Sub ReadMessaggi(ByVal dsMessaggi As DataSetBase)
      Dim dt As DataTable = dsMessaggi.Tables(_strTABELLA)
      If dt Is Nothing Then
        dt = dsMessaggi.Tables.Add(_strTABELLA)
        dt.Columns.Add("PK_ID", GetType(String))
        dt.Columns.Add("S520_Buttons", GetType(Int32))
        dt.Columns.Add("S520_Icon", GetType(Int32))
        dt.Columns.Add("S520_ButtonsDefault", GetType(Int32))
        dt.Columns.Add("S520_Text", GetType(String))
        dt.PrimaryKey = New DataColumn() {dt.Columns("PK_ID")}
      End If

      Using objStream As IO.Stream = GetType(LoadMessaggiDesing).Assembly.GetManifestResourceStream("Messaggi.txt"), _
            objReader As New IO.StreamReader(objStream, Text.Encoding.UTF8)
        Dim strRiga As String = objReader.ReadLine
        While strRiga IsNot Nothing
          If strRiga <> "" AndAlso Not strRiga.StartsWith("#") Then
            Dim astrCampi() As String = strRiga.Split(ControlChars.Tab)
            Dim dr As DataRow = dt.Rows.Find(astrCampi(0))
            If dr Is Nothing Then dr = dt.NewRow
            dr("PK_ID") = astrCampi(0)
            dr("S520_Buttons") = CInt(astrCampi(1))
            dr("S520_Icon") = CInt(astrCampi(2))
            dr("S520_ButtonsDefault") = CInt(astrCampi(3))
            dr("S520_Text") = astrCampi(4)
            If dr.RowState = DataRowState.Detached Then dt.Rows.Add(dr)
          End If
          strRiga = objReader.ReadLine
        End While
      End Using
      dt.AcceptChanges()
    End Sub

  End Class

End Namespace
