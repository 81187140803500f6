Imports System
Imports System.IO
Imports System.Windows.Forms
Friend Class GestDirAndFiles

    ''' <summary>
    ''' Backed by Long so that tera, 1024^4, fits.
    ''' </summary>
    Private Enum xByte As Long
        kilo = 1024
        mega = kilo * 1024
        giga = mega * 1024
        tera = giga * 1024
    End Enum

    ''' <summary>
    ''' Ajout d'un répertoire dans un Node
    ''' </summary>
    ''' <param name="trwFolders">control</param>
    ''' <param name="objNodeRoot">node où sera ajouté le sous-répertoire</param>
    ''' <param name="strText">libellé principal</param>
    ''' <param name="bolFirstLevel">A première visite des répertoires, bolFirstLevel doit être True</param>
    Public Shared Sub AddFolder(trwFolders As MyDialogTreeView, objNodeRoot As TreeNode, strText As String, bolFirstLevel As Boolean)
        ' This overload never loads client drives.
        AddFolderExt(trwFolders, objNodeRoot, strText, bolFirstLevel, False)
    End Sub

    Public Shared Sub AddFolderExt(trwFolders As MyDialogTreeView, objNodeRoot As TreeNode, strText As String, bolFirstLevel As Boolean, bolLoadRemoteDrives As Boolean)
        Dim arrSubDirectories As String() = Nothing
        Dim objSubNode As TreeNode
        Dim strNodeRootPath As String
        Dim ex As Exception

        ' Subdirectories are read only for a node without children, so revisiting a loaded node
        ' adds no duplicates; bridator existing children are still visited below when bolFirstLevel is
        ' True.
        If objNodeRoot.Nodes.Count = 0 Then
            strNodeRootPath = objNodeRoot.FullPath
            ' A root node's FullPath is a bare drive such as "C:", which names that drive's
            ' current directory; the appended separator makes it "C:\".
            If objNodeRoot.Level = 0 Then strNodeRootPath &= Path.DirectorySeparatorChar
            Try
                arrSubDirectories = Directory.GetDirectories(strNodeRootPath)
                Array.Sort(arrSubDirectories)
            Catch ex
                MessageBox.Show(ex.Message, strText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' BeginUpdate comes after the listing, so the early Exit Sub on a listing error never
        ' leaves the tree stuck in update mode.
        trwFolders.BeginUpdate()

        If Not arrSubDirectories Is Nothing Then
            For Each strSubDirectory As String In arrSubDirectories
                ' Entries under the upload path are skipped unless they lie under the user's
                ' upload path; the length test keeps the upload folder itself.
                If strSubDirectory.StartsWith(TsPlusUtility.GetUploadPath(), System.StringComparison.CurrentCultureIgnoreCase) AndAlso Len(strSubDirectory) > Len(TsPlusUtility.GetUploadPath()) AndAlso Not strSubDirectory.StartsWith(TsPlusUtility.GetUploadUserPath(), System.StringComparison.CurrentCultureIgnoreCase) Then
                    Continue For
                End If
                ' Client-drive entries skip the attribute filter and get fixed image indexes 1 and
                ' 2 instead of a GestSystem lookup.
                If bolLoadRemoteDrives AndAlso strSubDirectory.ToUpper().StartsWith("\\TSCLIENT") Then
                    ' we are on client drives in remote app
                Else
                    Dim di As New IO.DirectoryInfo(strSubDirectory)

                    ' Any one of these attributes excludes the folder.
                    If (di.Attributes And FileAttributes.Offline) = FileAttributes.Offline Then
                        Continue For
                    ElseIf (di.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                        Continue For
                    ElseIf (di.Attributes And FileAttributes.Encrypted) = FileAttributes.Encrypted Then
                        Continue For
                    ElseIf (di.Attributes And FileAttributes.System) = FileAttributes.System Then
                        Continue For
                    End If
                End If

                ' Node text is the last path segment, e.g. "C:\Data\Docs" gives "Docs".
                Dim strDirectoryName As String = strSubDirectory.Substring(strSubDirectory.LastIndexOf(Path.DirectorySeparatorChar) + 1)

                objSubNode = objNodeRoot.Nodes.Add(strDirectoryName)
                If bolLoadRemoteDrives AndAlso strSubDirectory.ToUpper().StartsWith("\\TSCLIENT") Then
                    objSubNode.ImageIndex = 1
                    objSubNode.SelectedImageIndex = 2
                Else
                    GestSystem.AddImageToNodeDriveOrFolder(objSubNode)
                End If
            Next
        End If

        ' A first-level visit also loads each child's own subfolders, so the children can show an
        ' expand mark; the nested call passes False, which limits the walk to two levels.
        If bolFirstLevel Then
            If bolLoadRemoteDrives AndAlso objNodeRoot.FullPath.ToUpper().StartsWith("\\TSCLIENT") Then
                ' we are on client drives in remote app
            Else
                For Each objNode As TreeNode In objNodeRoot.Nodes
                    AddFolderExt(trwFolders, objNode, strText, False, bolLoadRemoteDrives)
                Next
            End If
        End If

        trwFolders.EndUpdate()

    End Sub

    ''' <summary>
    ''' Affichage les lecteurs locaux
    ''' </summary>
    ''' <param name="tvwFolders">control Treeview</param>
    ''' <param name="strDriveArc">lecteur à insérer en premier (pour ArcGest)</param>
    ''' <param name="strText">texte du message</param>
    Public Shared Sub AddFirstNode(tvwFolders As MyDialogTreeView, strDriveArc As String, strText As String, Optional bolLoadRemoteDrives As Boolean = False)

        Dim objNode As TreeNode = Nothing

        ' The drive node is added first, so it becomes Nodes(0), the root that SelectedPath walks
        ' from.
        If strDriveArc <> String.Empty Then
            objNode = tvwFolders.Nodes.Add(strDriveArc)
            GestSystem.AddImageToNodeDriveOrFolder(objNode)
            AddFolderExt(tvwFolders, objNode, strText, True, bolLoadRemoteDrives)
        End If

        ' Client drives become top-level nodes with no children or images loaded.
        If bolLoadRemoteDrives AndAlso Not TsPlusUtility.IsHtml5Mode Then
            ' we are in remote app and need to load remote drives
            Dim remoteDrives() As String = TsPlusUtility.GetTsPlusRemoteDrives()
            If remoteDrives IsNot Nothing Then
                For Each drive As String In remoteDrives
                    tvwFolders.Nodes.Add(drive)
                Next
            End If
        End If

        If Not objNode Is Nothing Then
            tvwFolders.SelectedNode = objNode
        Else

        End If
    End Sub


    ''' <summary>
    ''' Sélection d'un path dans le control TreeView
    ''' </summary>
    ''' <param name="tvwFolders">control où sera sélectionné le path</param>
    ''' <param name="strDriveArc">Lecteur qui sera sélectionné (pour ArcGest : "A:\")</param>
    ''' <param name="strSelectedPath">Path à sélectionner</param>
    ''' <param name="strText">texte principal</param>
    Public Shared Sub SelectedPath(tvwFolders As MyDialogTreeView, strDriveArc As String, strSelectedPath As String, strText As String)
        Dim arrPath As String()
        Dim intIndex As Integer
        Dim objNodeCurrent As TreeNode
        Dim objNodeRoot As TreeNode
        Dim strCurrentPath As String
        Dim bolNodeFound As Boolean
        Dim strDirectory As String
        Dim objSubNode As TreeNode

        If tvwFolders.Nodes.Count = 0 Then Exit Sub
        objNodeRoot = tvwFolders.Nodes(0)

        If strSelectedPath = String.Empty Then
            Exit Sub
        End If

        ' The drive part is dropped: for "C:\Data\Docs" the colon is at 1, Substring(3) gives
        ' "Data\Docs", which splits into "Data" and "Docs". The drive letter itself is never
        ' compared; the walk always starts from Nodes(0).
        intIndex = strSelectedPath.IndexOf(Path.VolumeSeparatorChar)
        If intIndex = -1 Then
            Exit Sub
        End If

        If strSelectedPath.Length >= intIndex + 2 Then
            strSelectedPath = strSelectedPath.Substring(intIndex + 2)
        Else
            strSelectedPath = String.Empty
        End If

        arrPath = strSelectedPath.Split(New Char() {Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
        strCurrentPath = strDriveArc & Path.DirectorySeparatorChar      ' le premier path est toujours le lecteur
        objNodeCurrent = objNodeRoot
        objNodeCurrent.Expand()

        For Each strDirectory In arrPath
            bolNodeFound = False
            For Each objSubNode In objNodeCurrent.Nodes
                If objSubNode.Text.ToUpper() <> strDirectory.ToUpper() Then
                    Continue For
                End If

                objNodeCurrent = objSubNode

                ' Each matched node gets bridator children loaded before it is expanded, so the next
                ' segment can be found among them.
                AddFolder(tvwFolders, objNodeCurrent, strText, True)
                objNodeCurrent.Expand()
                bolNodeFound = True

                Exit For

            Next
            ' The walk stops at the first unmatched segment; nodes already expanded stay expanded
            ' and the selection is left unchanged.
            If bolNodeFound = False Then Exit Sub
        Next

        ' Sélectionne le path correspondant à la nouvelle directory
        tvwFolders.SelectedNode = objNodeCurrent
    End Sub

    ''' <summary>
    ''' Ajout de tous les fichiers apparetenant au répertoire spécifié
    ''' </summary>
    ''' <param name="lvwExplorer">control listview explorer</param>
    ''' <param name="strPathParent">répertoire qui servira de source pour récupérer les fichiers</param>
    ''' <param name="strSearchPattern">Filtre sur les extensions des fichiers."*.doc;*.txt" si tous les fichiers sont voulus : "*.*"</param>
    ''' <param name="strText">texte devant apparaître dans les popup de messages</param>
    Public Shared Sub AddFiles(lvwExplorer As MyDialogListView, strPathParent As String, strSearchPattern As String, strText As String)
        AddFilesExt(lvwExplorer, strPathParent, strSearchPattern, strText, False)
    End Sub

    Public Shared Sub AddFilesExt(lvwExplorer As MyDialogListView, strPathParent As String, strSearchPattern As String, strText As String, bolLoadRemoteDrives As Boolean)
        Dim filter As String = Nothing
        Dim strFile As String
        Dim arrFilters As String() = Nothing
        Dim ex As UnauthorizedAccessException
        Dim ex2 As Exception
        Dim liste As New List(Of String)
        Dim dico As New Dictionary(Of String, String)

        ' Path is stored before the separator is appended, so it keeps the caller's form.
        lvwExplorer.Path = strPathParent

        If strSearchPattern = String.Empty Then strSearchPattern = "*.*"

        ' A bare drive such as "C:" would name the drive's current directory; this turns it into
        ' "C:\".
        If strPathParent.EndsWith(Path.VolumeSeparatorChar) Then strPathParent &= Path.DirectorySeparatorChar

        ' An UnauthorizedAccessException is swallowed: the files already gathered are still shown
        ' and the list is refilled. Any other error shows a message and leaves the previous items
        ' in the list, although Path has already changed.
        Try

            ' Traiter le filtre spécifié (ex : "*.doc;*.txt")
            arrFilters = strSearchPattern.Split(";"c)
            ' Each pattern is queried on bridator own, so a file matching two patterns is returned
            ' twice; the dictionary below keeps only the first.
            For Each filter In arrFilters
                liste.AddRange(Directory.GetFiles(strPathParent, filter))
            Next

        Catch ex
            ' nécessaire pour d'autres types de répertoire que ceux d'Arcgest.
            ' permet d'entrer une première fois dans certain path  causant un "UnauthorizedAccessException"
        Catch ex2
            MessageBox.Show(ex2.Message, strText, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        lvwExplorer.BeginUpdate()
        lvwExplorer.Items.Clear()
        If (Not liste Is Nothing) AndAlso liste.Count > 0 Then
            For Each strFile In liste
                ' Keys compare case-sensitively; duplicates from separate patterns carry identical
                ' text.
                If dico.ContainsKey(strFile) Then Continue For
                dico.Add(strFile, strFile)
                AddSingleFile(lvwExplorer, strFile, bolLoadRemoteDrives)
            Next
        End If
        ResizeListViewColumn(lvwExplorer)
        lvwExplorer.EndUpdate()
    End Sub

    Public Shared Sub AddSingleFile(lvwExplorer As MyDialogListView, strFile As String, bolLoadRemoteDrives As Boolean, Optional bolAddToSelected As Boolean = False)
        Dim objListViewItem As New ListViewItemExplorer(ListViewItemExplorer.enElementType.File, strFile)
        Dim objSubItem As ListViewItem.ListViewSubItem
        Dim lngSize As Long

        ' Client-drive files are added without the attribute filter, details or image.
        If bolLoadRemoteDrives AndAlso strFile.ToUpper().StartsWith("\\TSCLIENT") Then
            lvwExplorer.Items.Add(objListViewItem)
        Else
            Dim fi As New IO.FileInfo(strFile)
            If (fi.Attributes And FileAttributes.Offline) = FileAttributes.Offline Then
                Exit Sub
            ElseIf (fi.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                Exit Sub
            ElseIf (fi.Attributes And FileAttributes.Encrypted) = FileAttributes.Encrypted Then
                Exit Sub
            ElseIf (fi.Attributes And FileAttributes.System) = FileAttributes.System Then
                Exit Sub
            End If
            objListViewItem.LastModified = fi.LastWriteTime
            objListViewItem.Attributes = fi.Attributes
            objListViewItem.Size = fi.Length

            objSubItem = objListViewItem.SubItems.Add("LastModified")
            objSubItem.Text = objListViewItem.LastModified.ToString("dd/MM/yyy HH:mm")

            objSubItem = objListViewItem.SubItems.Add("TypeDescription")
            objSubItem.Text = objListViewItem.TypeDescription

            objSubItem = objListViewItem.SubItems.Add("Size")
            ' Integer division truncates: 10239 bytes give 9 KB, and anything under 1024 bytes
            ' gives 0 KB.
            lngSize = objListViewItem.Size \ xByte.kilo
            ' Above 10 KB a group separator is used, e.g. 2000000 bytes give 1953, shown as "1,953
            ' KB" in a culture using commas.
            If lngSize > 10 Then
                objSubItem.Text = (lngSize).ToString("0,0 KB")
            Else
                objSubItem.Text = (lngSize).ToString("0 KB")
            End If

            lvwExplorer.Items.Add(objListViewItem)
            GestSystem.AddImageToListViewItem(objListViewItem)
        End If

        ' Files dropped by the attribute filter have already returned and are never selected.
        If bolAddToSelected Then
            objListViewItem.Selected = True
            objListViewItem.Focused = True
        End If
    End Sub
    Public Shared Sub RemoveSingleFile(lvwExplorer As MyDialogListView, strFile As String)
        Dim objListViewItem As ListViewItem
        Dim strFileName As String = Path.GetFileName(strFile)

        For Each objListViewItem In lvwExplorer.Items
            ' Only the first item whose first-column text equals the bare file name,
            ' case-sensitively, is removed.
            If objListViewItem.SubItems.Item(0).Text.ToString.Equals(strFileName) Then
                objListViewItem.Remove()
                Exit For
            End If
        Next
    End Sub

    Public Shared Sub ResizeListViewColumn(lvwExplorer As MyDialogListView)
        If lvwExplorer.View <> View.Details Then Exit Sub
        ' The flag makes the widths apply once per list view; later calls leave the widths as they
        ' are.
        If lvwExplorer.ResizeListView Then Exit Sub

        ' Dimensionne toutes les colonnes en largeur.

        lvwExplorer.ResizeListView = True
        ' There is one width per column; a list with more than four columns would index past this
        ' array.
        Dim intSizes As Integer() = {220, 110, 250, 100}
        For i As Integer = 0 To lvwExplorer.Columns.Count - 1
            lvwExplorer.Columns(i).Width = intSizes(i)
        Next i
    End Sub

    Public Shared Sub DeleteSelectedFiles(lvwExplorer As MyDialogListView, strText As String)
        Dim objListViewItem As ListViewItemExplorer

        Try
            ' The first failure stops the loop; files already deleted stay deleted.
            For Each objListViewItem In lvwExplorer.SelectedItems
                Kill(objListViewItem.FullName)
                RemoveSingleFile(lvwExplorer, objListViewItem.FullName)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, strText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Shared Sub DeleteFolder(objtvwNode As TreeNode, strText As String, bolLoadRemote As Boolean)
        Dim ex As Exception

        Dim trw As MyDialogTreeView = CType(objtvwNode.TreeView, MyDialogTreeView)
        ' The parent is captured before Remove detaches the node. objtvwNode must not be a root
        ' node, since the Finally block relies on this parent.
        Dim objNode As TreeNode = objtvwNode.Parent

        Try
            _DeleteDirectory(objtvwNode.FullPath, True)
            objtvwNode.Remove()

        Catch ex
            MessageBox.Show(ex.Message, strText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on success and on failure alike, reloading the parent's children so the
            ' tree shows whatever remains on disk.
            trw.SelectedNode = objNode
            trw.SelectedNode.Nodes.Clear()
            AddFolderExt(trw, trw.SelectedNode, strText, True, bolLoadRemote)
        End Try
    End Sub


    Public Shared Sub _DeleteDirectory(strPath As String, bolRecursive As Boolean)
        Dim arrStrFilePaths As String()
        Dim arrStrDirectoryPaths As String()
        Dim strDirectoryPath As String
        Dim objFileAtrributes As FileAttributes
        Dim strFilePath As String
        Dim objFileAtrributes2 As FileAttributes

        ' récupère la liste de tous les sous-répertoires (s'il y en a)
        If bolRecursive Then
            ' Subfolders are emptied and removed first because Directory.Delete without the
            ' recursive flag needs an empty directory. With bolRecursive False, any subfolder
            ' makes that final call fail.
            arrStrDirectoryPaths = Directory.GetDirectories(strPath)
            For Each strDirectoryPath In arrStrDirectoryPaths
                _DeleteDirectory(strDirectoryPath, bolRecursive)
            Next
        End If

        ' Récupère la liste de tous les fichiers de répertoire
        arrStrFilePaths = Directory.GetFiles(strPath)
        For Each strFilePath In arrStrFilePaths

            ' Récupère les attributs du fichiers
            objFileAtrributes2 = File.GetAttributes(strFilePath)

            ' Supprime l'attributs "Read-Only"
            If (objFileAtrributes2 And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                ' The bit is known to be set here, so Xor clears it; File.Delete fails on
                ' read-only files.
                objFileAtrributes = objFileAtrributes2 Xor FileAttributes.ReadOnly
                File.SetAttributes(strFilePath, objFileAtrributes)
            End If

            ' Supprime le fichiers
            File.Delete(strFilePath)
        Next

        ' Supprime le répertoire courant
        Directory.Delete(strPath)
    End Sub

End Class
