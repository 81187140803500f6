' Loads one stored PDF report into the form's viewer. The constructor keeps the report id and then
' immediately runs the lookup, which reads that record's PDF bytes from the Referti table and
' hands them to PdfViewer. Database errors go to Messaggi.Errore rather than out of the
' constructor.
Imports System.Data
Imports System.IO
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports GesLab.Net.CLS_Referti
Imports Media.Base.Framework
Imports System.Data.SqlClient
Imports DevExpress.DataAccess.Native.Data
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities

Public Class XfrmViewPdf
    Private _IdReferto As Integer

    Public Event queryChanged As EventHandler
    Public Sub New(ByVal sIdReferto As Integer)


        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Must be set before the lookup below, which passes it as the query parameter.
        _IdReferto = sIdReferto

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Cerca_Record_Referto()
    End Sub

    Private Sub Cerca_Record_Referto()

        Dim MySql As String
        Dim conn As New SqlClient.SqlConnection(GetConnectionString())
        Dim CMsql As New SqlClient.SqlCommand
        Dim DRsql As SqlClient.SqlDataReader = Nothing

        Try
            conn.Open()
            MySql = "Select * from Referti where IdReferto=@IdReferto"
            CMsql.Connection = conn
            CMsql.CommandType = CommandType.Text
            CMsql.CommandText = MySql
            CMsql.Parameters.AddWithValue("@IdReferto", _IdReferto)

            DRsql = CMsql.ExecuteReader
            ' A NULL column or no matching row leaves the viewer unchanged; if several rows match,
            ' each is loaded in turn and the last one stays shown.
            While DRsql.Read()
                If Not IsDBNull(DRsql("FileRefertoPdf")) Then
                    Dim FileRefertoPdf As MemoryStream = New MemoryStream(CType(DRsql("FileRefertoPdf"), Byte()))
                    Me.PdfViewer.LoadDocument((FileRefertoPdf))
                End If
            End While

            DRsql.Close()
            conn.Close()
            DRsql = Nothing
            conn = Nothing
        Catch ex As Exception

            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Messaggio...")

        Finally
            ' On success both variables are already Nothing, so this only closes what an exception
            ' left open.
            If DRsql IsNot Nothing Then DRsql.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try

    End Sub
End Class
