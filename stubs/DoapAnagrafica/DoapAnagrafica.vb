' Stand-in for Bridator.Anagrafica.Base.Doap_Anagrafica.DoapAnagrafica, the data-access class of another installed
' program (the registry of subjects), which is not part of this code base and is not rebuilt. 001's /SD_GetCredential
' loads it from that program's folder into a new AppDomain (006 GestioneAppDomain) and calls GetB2BGedentials; only
' that member is written. The B2B credentials of each subject are read from the program's own configuration, the
' Application.config of its folder (the domain's configuration file):
'   <add key="B2BUser_IT01234567897" value="..." /> <add key="B2BPassword_IT01234567897" value="..." />
' A subject without them is refused with an exception.
Imports System.Configuration
Imports RALNELIA.B2B.Library.InvoicingBaseTypes

Public Class DoapAnagrafica

  ''' <summary>Credenziali B2B registrate per il soggetto (paese + partita IVA/codice fiscale).</summary>
  Public Function GetB2BGedentials(ByVal strChiamante As String, ByVal objSoggetto As Person_Type) As Credential_Type
    Dim strSoggetto As String = If(objSoggetto Is Nothing, "", objSoggetto.GetSubjectId())
    Dim strUtente As String = ConfigurationManager.AppSettings("B2BUser_" & strSoggetto)
    Dim strPassword As String = ConfigurationManager.AppSettings("B2BPassword_" & strSoggetto)
    If strSoggetto = "" OrElse String.IsNullOrEmpty(strUtente) OrElse String.IsNullOrEmpty(strPassword) Then
      Throw New ApplicationException(String.Format("Nessuna credenziale B2B registrata in anagrafica per il soggetto '{0}' ({1})", strSoggetto, strChiamante))
    End If
    Return New Credential_Type With {.Username = strUtente, .Password = strPassword}
  End Function

End Class
