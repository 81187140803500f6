''' <summary>
''' Defines result codes and serializable records for archiving and mailing documents, plus a helper
''' that cleans file names. ReplaceNameFilePDF splits the path at its last backslash, replaces
''' characters invalid in Windows file names with spaces in the name part only, and joins the two
''' parts back together.
''' </summary>
Public Class GestioneArchiviazione


    Public Enum ErrorLogArchive
        OperationOK
        FileNotFound
        DeleteFile
        Generic
        RagSocNotFonud
        GenericAnagrafica
    End Enum

    Public Enum ErrorLogMail
        OperationOK
        FileNotFound
        ErrorSend
        Generic
        EmailNotFound
        EmailInvalid
        EmailEsclusa
    End Enum

    <Serializable()> Public Structure DatiArchiviazione
        Dim NumMsgErr As ErrorLogArchive
        Dim TextMsgErr As String
        Dim Key As String
        Dim RagSoc As String
        Dim AttachedFile As String
        Dim ProfileName As String
        Dim AttachedName As String
        Dim ProfileFields As Hashtable
        Dim DatiProf() As DatiProfile
        Dim DatiAnagrafica As Hashtable
        Dim NumIdAna As Integer
    End Structure

    <Serializable()> Public Structure DatiMail
        Dim NumMsgErr As ErrorLogMail
        Dim TextMsgErr As String
        Dim Key As String
        Dim RagSoc As String
        Dim AttachedFile As String
        Dim ProfileName As String
        Dim AttachedName As String
        Dim ProfileFields As Hashtable
        Dim Email As String
        Dim AttachedNotZipped As Boolean
    End Structure

    <Serializable()> Public Structure DatiProfile
        Dim NomeCampo As String
        Dim NomeTabella As String
        Dim ValoreCampo As String
        Dim KeyFind As Boolean
    End Structure

    Public Shared Function ReplaceNameFilePDF(ByVal strFileName As String) As String
        Dim strNameFile As String = String.Empty

        ' If the path has no backslash, LastIndexOf returns -1, so the start index is 0 and the
        ' whole string is treated as the name. For example, "C:\doc\a?b.pdf" becomes "C:\doc\a
        ' b.pdf".
        strNameFile = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
        strNameFile = strNameFile.Replace("\", " ")
        strNameFile = strNameFile.Replace("/", " ")
        strNameFile = strNameFile.Replace(":", " ")
        strNameFile = strNameFile.Replace("*", " ")
        strNameFile = strNameFile.Replace("?", " ")
        strNameFile = strNameFile.Replace("""", " ")
        strNameFile = strNameFile.Replace("<", " ")
        strNameFile = strNameFile.Replace(">", " ")
        strNameFile = strNameFile.Replace("|", " ")

        ' With no backslash the prefix is empty, so the result is only the cleaned name. Colons
        ' and slashes in the directory part are kept unchanged.
        strFileName = strFileName.Substring(0, strFileName.LastIndexOf("\") + 1)
        strFileName = strFileName & strNameFile

        Return strFileName

    End Function

End Class
