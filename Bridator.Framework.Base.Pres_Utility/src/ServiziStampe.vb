Imports System.Drawing.Printing

Namespace Global.Bridator.Framework.Base.Serv_Report

  ''' <summary>
  ''' Servizi di stampa.
  ''' </summary>
  Public Class ServiziStampe

    Private Sub New()
    End Sub

    ''' <summary>
    ''' True se e' installata una stampante predefinita valida.
    ''' </summary>
    Public Shared Function InstalledPrintersDefault() As Boolean
      Try
        Return PrinterSettings.InstalledPrinters.Count > 0 AndAlso New PrinterSettings().IsValid
      Catch ex As Exception
        Return False
      End Try
    End Function

  End Class

End Namespace
