' Opens the help or manual pages for a form, a zoom window, a message list or a named call point
' by launching an external viewer executable with a command line built from the procedure path.
' _ShowHelp resolves the manual folder with _PathManuale, builds the command and asks _HtmlPage
' for the page to open. _HtmlPage looks the page up in a shared dataset of call points loaded from
' the file that _FileRichiami locates. Users listed in a setup file in the application base reload
' that dataset on every call and may instead open a designer dialog to edit the call points.
Imports System
Imports System.IO
Imports System.Resources
Imports System.Reflection
Imports System.Security.Cryptography

Imports Bridator.Framework.Base.Serv_Risorse.BridatorResMan

Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Xml
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Persistenza
Imports Bridator.Framework.Base.Serv_DefBase

Imports Bridator.Framework.Base.Pres_GestioneFormApplicativo

Public Class GestioneChm

#Region " Declaration "
    ''' <summary>
    ''' Shared cache of call-point rows for the whole domain; it is loaded on first use and, for
    ''' setup users, reloaded on every lookup.
    ''' </summary>
    Private Shared _dsChm As dsS540Chm

    ''' <summary>
    ''' Chooses which page column of a call-point row is used; IstrMinisteriali also selects viewer
    ''' bookmark 2 instead of 1.
    ''' </summary>
    Public Enum TipoHtm As Integer
        Aiuto = 0
        Manuale = 1
        IstrMinisteriali = 2
    End Enum
#End Region

    ''' <summary>
    ''' No instances are created; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " Shared Public Methods "

    ''' <summary>
    ''' Visualizzazione del file di Help assoziato alla form
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal objFormApplicativo As FormApplicativo, ByVal objTipoHtm As TipoHtm)

        ' The page is looked up by the form's name, in the application's own base directory.
        _ShowHelp(objFormApplicativo, objTipoHtm, AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    ''' <summary>
    ''' Visualizzazione del file di Help assoziato ad una finestre di zoom o ad un messageList
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal objForm As Form, ByVal strIdProcedura As String, ByVal objTipoHtm As TipoHtm)

        ' The window's Name, and for zoom and message-list windows also its Owner and Tag, drive
        ' the lookup in _HtmlPage.
        _ShowHelp(objForm, objTipoHtm, AppDomain.CurrentDomain.BaseDirectory)

    End Sub

    ''' <summary>
    ''' Visualizzazione dell'Help assoziato ad una puntatore
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal strIdRichiamo As String, ByVal intFormHandle As Integer, ByVal strIdProcedura As String, ByVal objTipoHtm As TipoHtm)

        ' No form is passed, so the lookup uses only the call-point id and the setup prompt in
        ' _HtmlPage is never shown.
        _ShowHelp(Nothing, objTipoHtm, _
                  AppDomain.CurrentDomain.BaseDirectory, _
                  strIdRichiamo)
    End Sub

    ''' <summary>
    ''' Visualizzazione del manuale passatogli come parametro
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal strPathProcedura As String, ByVal objTipoHtm As TipoHtm)

        ' Neither a form nor an id is given, so the manual of the given procedure folder opens at
        ' its index with no page chosen.
        _ShowHelp(Nothing, objTipoHtm, strPathProcedura)

    End Sub

    ''' <summary>
    ''' Visualizzazione del manuale passatogli come parametro
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal strPathProcedura As String, ByVal strIdRichiamo As String, ByVal objTipoHtm As TipoHtm)

        ' The call-point id is looked up in the call-point file of the given procedure folder.
        _ShowHelp(Nothing, objTipoHtm, strPathProcedura, strIdRichiamo)

    End Sub

    ''' <summary>
    ''' Chiusura di tutte le finestre di Help aperte
    ''' </summary>
    <Obsolete()> _
    Public Shared Sub CloseHelp()

    End Sub

#End Region

    Private Shared Sub _ShowHelp(ByVal objForm As Form, ByVal objTipoHtm As TipoHtm, ByVal strPathProcedura As String, Optional ByVal strIdRichiamo As String = "")
        Dim strPathMan As String = _PathManuale(strPathProcedura)
        ' A missing manual, already reported by _PathManuale, stops here and the viewer is never
        ' launched.
        If String.IsNullOrEmpty(strPathMan) Then Exit Sub
        ' The procedure path must contain the \EVOL-STD segment, matched case-insensitively, and
        ' the part before it becomes the root of the viewer folder. For example
        ' "D:\X\Evol-Std\P\_Assembly" keeps "D:\X" and, because it contains "\_ASSEMBLY", adds the
        ' _Assembly subfolder.
        Dim intBarraMenu As Integer = strPathProcedura.ToUpper.IndexOf("\EVOL-STD")
        Dim strPathBase As String = strPathProcedura.Substring(0, intBarraMenu)
        strPathBase = strPathBase & "\EVOL-STD\MelrotroMenu\"
        If strPathProcedura.ToUpper.IndexOf("\_ASSEMBLY") > -1 Then _
           strPathBase = strPathBase & "_Assembly\"
        ' The command line is the viewer executable, the manual folder with Index.htm, False, the
        ' bookmark and, if one is found, the page, joined with single spaces and no quoting.
        strPathBase = strPathBase & "Bridator.MelrotroMenu.Base.Pres_Sheet.exe " & strPathMan & "Index.htm False"
        Dim strBookMark As String = "1"

        If objTipoHtm = TipoHtm.IstrMinisteriali Then
            strBookMark = "2"
        End If
        strPathBase = strPathBase & " " & strBookMark

        ' Nothing from a cancelled setup prompt counts as empty, so the viewer still opens at the
        ' index without a page.
        Dim strHtmPage As String = _HtmlPage(objForm, objTipoHtm, strPathProcedura, strIdRichiamo)
        If Not String.IsNullOrEmpty(strHtmPage) Then
            ' Aggiungo il link al'htlm su cui posizionarmi nell'indice
            strPathBase = strPathBase & " " & strHtmPage
        End If
        Dim p As New CreateProcess(strPathBase, objForm, "", ProcessWindowStyle.Normal, False)

    End Sub

    Private Shared Function _FileRichiami(ByVal strPathProcedura As String) As String
        Dim strFilePuntatori As String
        Try
            ' Reads the Richiami key of the MANUALE section in LASTVER.INI with a 1000-character
            ' limit; a read error counts as no entry.
            strFilePuntatori = GestFileIni.GetFileINI("MANUALE", "Richiami", Path.Combine(strPathProcedura, "LASTVER.INI"), 1000).Trim
        Catch ex As Exception
            strFilePuntatori = String.Empty
        End Try

        ' The default call-point file is CHM.Xml in the procedure folder.
        If String.IsNullOrEmpty(strFilePuntatori) Then _
           strFilePuntatori = Path.Combine(strPathProcedura, "CHM.Xml")

        ' A missing file is reported to the user and returned as empty, which callers treat as no
        ' call points.
        If Not File.Exists(strFilePuntatori) Then
            strFilePuntatori = String.Empty
            Messaggi.Messaggio(Serv_Messaggi.ServMessaggi.NoFindChmXml)
        End If

        Return strFilePuntatori
    End Function

    ''' <summary>
    ''' Without a PathManuale key the result ends with a separator. For example, "C:\Proc" gives
    ''' "C:\Proc\Manuale\". A configured value is used as is and needs bridator own trailing
    ''' separator, because Index.htm is appended directly.
    ''' </summary>
    Private Shared Function _PathManuale(ByVal strPathProcedura As String) As String
        Dim PathManuale As String
        Try
            PathManuale = GestFileIni.GetFileINI("MANUALE", "PathManuale", Path.Combine(strPathProcedura, "LASTVER.INI"), 1000)

        Catch ex As Exception
            PathManuale = String.Empty
        End Try
        If String.IsNullOrEmpty(PathManuale) Then
            PathManuale = strPathProcedura
            If Not PathManuale.EndsWith(Path.DirectorySeparatorChar) Then _
               PathManuale = PathManuale & Path.DirectorySeparatorChar
            PathManuale = PathManuale & "Manuale" & Path.DirectorySeparatorChar
        End If
        Dim auxUri As Uri = Nothing
        Dim strPathIndex As String = PathManuale & "Index.htm"
        Dim isWeb As Boolean
        ' Only an absolute URI whose scheme is not file, net.pipe, net.tcp or nntp counts as web,
        ' such as an http address, and skips the existence check; relative paths fail TryCreate
        ' and are checked on disk.
        If Uri.TryCreate(strPathIndex, UriKind.Absolute, auxUri) Then
            isWeb = (auxUri.Scheme <> Uri.UriSchemeFile AndAlso _
                     auxUri.Scheme <> Uri.UriSchemeNetPipe AndAlso _
                     auxUri.Scheme <> Uri.UriSchemeNetTcp AndAlso _
                     auxUri.Scheme <> Uri.UriSchemeNntp)
        Else
            isWeb = False
        End If
        If Not isWeb AndAlso
           Not File.Exists(strPathIndex) Then
            ' The empty result tells callers that the manual is unavailable; the message is
            ' already shown here, so callers just exit.
            PathManuale = String.Empty
            Messaggi.Messaggio(Serv_Messaggi.ServMessaggi.NoFindManuale)
        End If

        Return PathManuale
    End Function

    Private Shared Function _HtmlPage(ByVal objForm As Form, ByVal objTipoHtm As TipoHtm, ByVal strPathProcedura As String, Optional ByVal strIdRichiamo As String = "") As String
        Dim blnModSetUp As Boolean = _IsUserForSetUpChm()
        ' Setup users get a fresh load on each call, so edits to the call-point file show at once;
        ' everyone else reuses the first load for the life of the domain.
        If blnModSetUp Then
            _dsChm = New dsS540Chm
            ' Constraints are turned off so a call-point file that breaks the dataset's
            ' constraints still loads instead of throwing.
            _dsChm.EnforceConstraints = False
            Dim strFilePuntatori As String = _FileRichiami(strPathProcedura)
            If Not String.IsNullOrEmpty(strFilePuntatori) Then _dsChm.ReadXml(strFilePuntatori)
        ElseIf _dsChm Is Nothing Then
            _dsChm = New dsS540Chm
            _dsChm.EnforceConstraints = False
            Dim strFilePuntatori As String = _FileRichiami(strPathProcedura)
            If Not String.IsNullOrEmpty(strFilePuntatori) Then _dsChm.ReadXml(strFilePuntatori)
        End If
        Dim strPagHtm As String = String.Empty
        Dim drwS540 As dsS540Chm.S540ChmRow = Nothing
        ' An explicit id takes priority over the form; with neither, no row is searched and the
        ' page stays empty.
        If Not String.IsNullOrEmpty(strIdRichiamo) Then
            drwS540 = _dsChm.S540Chm.FindByKey(strIdRichiamo)
        ElseIf Not objForm Is Nothing Then
            If objForm.Name = "Zoom" Then
                ' The zoom key is the owner name, a dot and the zoom's Tag; for example owner
                ' "FrmA" and tag "Cod" give "FrmA.Cod". Owner and Tag must both be set here.
                drwS540 = _dsChm.S540Chm.FindByKey(objForm.Owner.Name + "." + objForm.Tag.ToString)
                strPagHtm = "Zoom.Htm"
            ElseIf objForm.Name = "MessageList" Then
                ' The message-list key is the owner name followed by ".MessageList".
                drwS540 = _dsChm.S540Chm.FindByKey(objForm.Owner.Name + "." + objForm.Name)
                strPagHtm = "Elenco_messaggi.Htm"
            Else
                drwS540 = _dsChm.S540Chm.FindByKey(objForm.Name)
            End If
        End If
        ' A row that is found replaces the Zoom or MessageList default page, even when bridator
        ' field is empty.
        If Not drwS540 Is Nothing Then
            Select Case objTipoHtm
                Case TipoHtm.Aiuto
                    strPagHtm = drwS540.S540_Aiuto
                Case TipoHtm.Manuale
                    strPagHtm = drwS540.S540_Manuale
                Case TipoHtm.IstrMinisteriali
                    strPagHtm = drwS540.S540_IstrMin
            End Select
        End If
        If blnModSetUp AndAlso Not objForm Is Nothing Then
            ' Yes keeps the page for display, No opens the designer and then still returns the
            ' page, and Cancel returns Nothing.
            Dim DlgResult As DialogResult = MessageBox.Show("Si vuole visualizzare l'Help (YES) o modificare i richiami (NO)", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            Select Case DlgResult
                Case DialogResult.Yes
                    ' Visualizzazione dell'Help
                Case DialogResult.No
                    ' Modifica dei richiami
                    _CreateIstanceManualeDesigner(objForm, objTipoHtm, drwS540, strPathProcedura)
                Case DialogResult.Cancel
                    Return Nothing
            End Select
        End If
        Return strPagHtm
    End Function

    Private Shared Function _IsUserForSetUpChm() As Boolean
        Dim strFileChm As String = AppDomain.CurrentDomain.BaseDirectory
        If Not strFileChm.EndsWith(Path.DirectorySeparatorChar) Then _
           strFileChm = strFileChm & Path.DirectorySeparatorChar
        strFileChm = strFileChm & "CHMSetUp.Xml"
        If Not File.Exists(strFileChm) Then Return False
        Dim dsChm As New dsS540Chm
        dsChm.ReadXml(strFileChm)
        Dim strUser As String = String.Empty
        Try
            strUser = System.Security.Principal.WindowsIdentity.GetCurrent().Name
            strUser = strUser.Substring(strUser.LastIndexOf(Path.DirectorySeparatorChar) + 1)
        Catch ex As ApplicationException

        End Try

        Dim drwS540 As dsS540Chm.S540ChmRow = dsChm.S540Chm.FindByKey(strUser)
        If drwS540 Is Nothing Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Opens the call-point designer. CHMSetUp.Xml must hold a Designer row whose title column is
    ''' the designer assembly's path. The form receives the manual folder, the call-point file, the
    ''' shared dataset, the page kind, the row found (possibly Nothing) and the calling form; it is
    ''' shown modally and then disposed.
    ''' </summary>
    Private Shared Sub _CreateIstanceManualeDesigner(ByVal objForm As Form, ByVal objTipoHtm As TipoHtm, ByVal drwS540 As dsS540Chm.S540ChmRow, ByVal strPathProcedura As String)
        Dim strFilePuntatori As String = _FileRichiami(strPathProcedura)
        ' A missing call-point file or manual ends here, after the messages those helpers have
        ' already shown.
        If String.IsNullOrEmpty(strFilePuntatori) Then Exit Sub
        Dim strPathMan As String = _PathManuale(strPathProcedura)
        If String.IsNullOrEmpty(strPathMan) Then Exit Sub
        Dim strPathBase As String = AppDomain.CurrentDomain.BaseDirectory
        If Not strPathBase.EndsWith("\") Then strPathBase = strPathBase & "\"
        Dim dsChm As New dsS540Chm
        dsChm.ReadXml(strPathBase & "CHMSetUp.Xml")

        Dim drwS540ChmDes As dsS540Chm.S540ChmRow = dsChm.S540Chm.FindByKey("Designer")
        If drwS540ChmDes Is Nothing Then Exit Sub
        Dim objAssembly As Assembly = Assembly.LoadFrom(drwS540ChmDes.S540_Title)

        Dim objType As Type = objAssembly.GetType("Bridator.Framework.StrumentidiSviluppo.ManualeDesigner.Designer.Designer", True)

        Dim objClassInstanceParams As Object = Activator.CreateInstance(objType, _
                                                                        BindingFlags.CreateInstance, _
                                                                        Nothing, _
                                                                        New Object() {strPathMan, _
                                                                         strFilePuntatori, _
                                                                         _dsChm, _
                                                                         objTipoHtm, _
                                                                         drwS540, _
                                                                         objForm}, _
                                                                        Nothing)
        Dim objMethodInstance As Form = CType(objClassInstanceParams, Form)
        objMethodInstance.ShowDialog()
        objMethodInstance.Dispose()
    End Sub

End Class
