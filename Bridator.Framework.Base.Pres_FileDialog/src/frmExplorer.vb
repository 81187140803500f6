' Provides a two-pane file explorer form. One folder tree and file list pair is rooted at the
' drive passed to the constructor, and the second pair starts empty and is loaded with the remote
' flag set. Selecting or expanding a tree node fills its subfolders and the matching file list.
' Context menus, built at load time and shared by each pair, dispatch on menu index to copy,
' paste, delete, rename and zip handlers. Files copied from either list wait in _colCopyPasteList
' until the next paste, and one copied folder path waits in _strFolderToCopy. The constructor must
' finish Reset and _ConfigureListView before Load, because Load reads the startup path fields and
' column sorting depends on the comparers.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Bridator.Framework.Base.Pres_Utility
Imports Bridator.Framework.Base.Pres_FileDialog.GestSystem
Imports Bridator.Framework.Base.Pres_FileDialog.GestDirAndFiles

Public Class frmExplorer

#Region " Private members "
    ''' <summary>
    ''' Exposed read-only through CustomPlaces and emptied by Reset; it must be created before Reset
    ''' runs.
    ''' </summary>
    Private _colCustomPlaces As FileDialogCustomPlacesCollection
    ''' <summary>
    ''' Root path of tvwFoldersSaas. _GestStartupFileAndPath also uses it as the base for a startup
    ''' file path that has no volume separator.
    ''' </summary>
    Private _strDrive As String
    ''' <summary>
    ''' Reset sets this to empty. OpenFile returns Nothing while it is empty, and
    ''' _GestStartupFileAndPath splits it into a folder and a file to preselect.
    ''' </summary>
    Private _strFileName As String
    Private _strFilter As String
    Private _strInitialDirectory As String
    ''' <summary>
    ''' Error text shown when a folder label is edited to an empty string.
    ''' </summary>
    Private _strMsg As String
    ''' <summary>
    ''' Composite format string; _CheckMsgFile replaces {0} with the bare file name of the target.
    ''' </summary>
    Private _strMsgOverwrite As String
    ''' <summary>
    ''' Base name for folders made by _NewFolder, which appends " (n)" when the base name is taken.
    ''' </summary>
    Private _strNewFolder As String
    ''' <summary>
    ''' Reset sets this to -1.
    ''' </summary>
    Private _intFilterIndex As Integer
    ''' <summary>
    ''' Toggle guard used by Splitter_SplitterMoved so that mirroring one splitter onto the other
    ''' does not bounce back and forth.
    ''' </summary>
    Private _bolSplitterMoved As Boolean
    Private _ctxlvwMenu As ContextMenu
    ''' <summary>
    ''' Full paths collected by _Copy from the selected list items. _Paste consumes the list and
    ''' clears it afterwards, so each copy can be pasted once.
    ''' </summary>
    Private _colCopyPasteList As Collections.Specialized.StringCollection
    ''' <summary>
    ''' Set True after the Info command reloads a list, and set back to False when a node in the
    ''' remote tree is selected. Paste, drop and zip pass its negation, together with the
    ''' remote-list test, to AddSingleFile.
    ''' </summary>
    Private _bolShowAdditionalInfo As Boolean
    Private _ctxtvwMenu As ContextMenu
    ''' <summary>
    ''' Full path of the folder chosen with Copy folder. _PasteFolder empties it after each paste
    ''' attempt, and an empty value disables Paste folder.
    ''' </summary>
    Private _strFolderToCopy As String
#End Region

#Region " Private enum "
    ''' <summary>
    ''' Each value is the position of its entry in _ctxlvwMenu. The popup and click handlers index
    ''' the menu with these values.
    ''' </summary>
    Private Enum elvwContextMenu
        Info = 0
        Sep1 = 1
        Copy = 2
        Paste = 3
        Sep2 = 4
        Delete = 5
        Rename = 6
        Sep3 = 7
        Zip = 8
    End Enum

    ''' <summary>
    ''' Each value is the position of its entry in _ctxtvwMenu, used the same way as
    ''' elvwContextMenu.
    ''' </summary>
    Private Enum etvwContextMenu
        CopyFolder = 0
        PasteFolder = 1
        Sep1 = 2
        NewFolder = 3
        DeleteFolder = 4
        RenameFolder = 5
        Sep2 = 6
        ZipFolder = 7
    End Enum
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Builds the form for one drive. It prepares the fields and the localized texts, hides the
    ''' toolbar and warns when the drive path is missing, but construction still completes in that
    ''' case.
    ''' </summary>
    Public Sub New(ByVal strDrive As String)

        MyBase.New()

        ' Application.VisualStyleState applies to the whole application. It is enabled here before
        ' InitializeComponent creates the controls, and frmExplorer_FormClosed turns it off again.
        Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
        Font = SystemFonts.MessageBoxFont

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Disabilita il maximize e il minimize
        Me.MaximizeBox = False
        ' MinimizeBox and MaximizeBox are switched off here, after InitializeComponent, so that
        ' these values override whatever the designer set.
        Me.MinimizeBox = False

        ' Reset clears this collection, so it has to be created before the call below.
        _colCustomPlaces = New FileDialogCustomPlacesCollection()

        _strDrive = strDrive
        ' Sets the localized title and empties the file name, the initial directory and the custom
        ' places, and sets the filter index to -1.
        Reset()

        ' Reading Control.Handle forces the native window to be created, so the theme is applied
        ' even before the form is shown.
        ApplyExplorerTheme(tvwFoldersSaas.Handle)
        ApplyExplorerTheme(lvwExplorerSaas.Handle)

        ApplyExplorerTheme(tvwFoldersRemote.Handle)
        ApplyExplorerTheme(lvwExplorerRemote.Handle)

        'Set struing format
        If IsItalianOS() Then
            ' The Italian branch covers the same six texts as the English branch below; keep the
            ' two branches in step when adding a text.
            _strNewFolder = "Nuova Cartella"
            _strMsg = "Il nome della directory non può essere vuoto"
            tlbDropDown.Text = "Vista"
            tsiDetail.Text = "Dettagli"
            tsiLarge.Text = "Icone grandi"
            tsiList.Text = "Lista"
            tsiSmall.Text = "Icone piccole"
            tsiTiles.Text = "Riquadri"
        Else
            _strNewFolder = "New Folder"
            _strMsg = "Directory name can't be empty"
            tlbDropDown.Text = "View"
            tsiDetail.Text = "Detail"
            tsiLarge.Text = "Large icons"
            tsiList.Text = "List"
            tsiSmall.Text = "Small icons"
            tsiTiles.Text = "Tiles"
        End If
        ' This text is always Italian. Unlike the strings above, it does not follow IsItalianOS.
        _strMsgOverwrite = "{0} è già presente." & Environment.NewLine & "Si desidera sostituirlo?"


        ' Adds the four columns and a ListViewItemComparer to each list. lvwExplorer_ColumnClick
        ' casts the sorter to that type.
        Me._ConfigureListView()

        ' With the toolbar hidden, the New Folder button and the view drop-down cannot be reached;
        ' the same actions are still reachable from the tree context menu.
        tlsMain.Visible = False
        tlbNewFolder.Visible = False
        tlbDropDown.Visible = False

        ' Cancel is the default result, so closing the form without any other action reports
        ' Cancel.
        Me.DialogResult = DialogResult.Cancel


        ' Appends a separator so that the root is tested. For example, "D:" becomes "D:\", and
        ' Directory.Exists then checks the drive root instead of the current directory on that
        ' drive.
        Dim strTemp As String = _strDrive
        If Not strTemp.EndsWith(Path.DirectorySeparatorChar) Then
            strTemp = strTemp & Path.DirectorySeparatorChar
        End If

        ' The copy list and folder clipboard are created whether or not the drive exists.
        _colCopyPasteList = New Collections.Specialized.StringCollection
        _strFolderToCopy = String.Empty

        ' Only a message is shown here. The form is still built and Load still adds the drive
        ' node.
        If Directory.Exists(strTemp) = False Then
            MessageBox.Show("Il drive " & _strDrive & " non esiste", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

#End Region

#Region " Public methods "
    Public ReadOnly Property CustomPlaces() As FileDialogCustomPlacesCollection
        Get
            Return _colCustomPlaces
        End Get
    End Property

    Public Property Filter() As String
        Get
            Return _strFilter
        End Get
        Set(ByVal Value As String)
            _strFilter = Value
        End Set
    End Property

    Public Property FilterIndex() As Integer
        Get
            Return _intFilterIndex
        End Get
        Set(ByVal Value As Integer)
            _intFilterIndex = Value
        End Set
    End Property

    Public Property InitialDirectory() As String
        Get
            Return _strInitialDirectory
        End Get
        Set(ByVal Value As String)
            _strInitialDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the selected file with OpenOrCreate and ReadWrite, so a missing file is created
    ''' instead of raising an error. The caller owns the returned stream and must close it.
    ''' </summary>
    Public Function OpenFile() As System.IO.Stream
        If (_strFileName = String.Empty) Then
            Return Nothing

        Else
            Dim access As FileAccess = FileAccess.ReadWrite
            Dim mode As FileMode = FileMode.OpenOrCreate

            Return New FileStream(_strFileName, mode, access)
        End If
    End Function

    ''' <summary>
    ''' Puts the public state back to its defaults. The constructor calls it after _colCustomPlaces
    ''' exists, and a caller may call it again before showing the form.
    ''' </summary>
    Public Sub Reset()
        If IsItalianOS() Then
            Me.Title = "Esplora"
        Else
            Me.Title = "Explorer"
        End If

        _colCustomPlaces.Clear()
        _strFileName = String.Empty
        _intFilterIndex = -1
        _strInitialDirectory = String.Empty
    End Sub

    ''' <summary>
    ''' Maps to the form's Text. The same text is the caption of the message boxes and is passed as
    ''' Me.Text to the helper calls.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property


#End Region

#Region " Private methods"

    ''' <summary>
    ''' The order matters here. Both root nodes must exist before _GestStartupFileAndPath selects a
    ''' path in tvwFoldersSaas, and the context menus are built last, once the controls are
    ''' populated.
    ''' </summary>
    Private Sub frmExplorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddFirstNode(tvwFoldersSaas, _strDrive, Me.Text, False)
        ' The remote tree starts from an empty path, with the last argument set to True to mark it
        ' as remote.
        AddFirstNode(tvwFoldersRemote, String.Empty, Me.Text, True)

        _GestStartupFileAndPath()

        'Enable multiSelect Mode
        lvwExplorerRemote.MultiSelect = True
        lvwExplorerSaas.MultiSelect = True

        _MakelvwContextMenu()
        _MaketvwContextMenu()

    End Sub

    ''' <summary>
    ''' Undoes the application-wide visual style change made in the constructor.
    ''' </summary>
    Private Sub frmExplorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
    End Sub
    ''' <summary>
    ''' Loads the children of the node before it opens. The wait cursor is shown only for the remote
    ''' tree.
    ''' </summary>
    Private Sub tvwFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFoldersSaas.BeforeExpand, tvwFoldersRemote.BeforeExpand
        '-- Esplora al primo livello remoto
        Dim _explorerRemote As Boolean = (CType(sender, MyDialogTreeView) Is tvwFoldersRemote)
        If _explorerRemote = True Then
            Me.Cursor = Cursors.WaitCursor
        End If
        ' The fourth argument is True in both this handler and BeforeSelect; the fifth argument
        ' tells AddFolderExt which tree is being filled.
        AddFolderExt(CType(sender, MyDialogTreeView), e.Node, Me.Text, True, _explorerRemote)
        If _explorerRemote = True Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Selecting a node fills its subfolders, then loads that node's FullPath into the list paired
    ''' with the tree, and then expands the node.
    ''' </summary>
    Private Sub tvwFolders_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFoldersSaas.BeforeSelect, tvwFoldersRemote.BeforeSelect
        Dim _explorerRemote As Boolean = (CType(sender, MyDialogTreeView) Is tvwFoldersRemote)

        If _explorerRemote = True Then
            Me.Cursor = Cursors.WaitCursor
            ' A new remote folder starts without additional information until Info is chosen again
            ' from the list menu.
            _bolShowAdditionalInfo = False
        End If

        AddFolderExt(CType(sender, MyDialogTreeView), e.Node, Me.Text, True, _explorerRemote)

        If _explorerRemote = True Then
            AddFilesExt(lvwExplorerRemote, e.Node.FullPath, String.Empty, Me.Text, _explorerRemote)
        Else
            AddFilesExt(lvwExplorerSaas, e.Node.FullPath, String.Empty, Me.Text, False)
        End If

        ' TreeNode.Expand raises BeforeExpand, so AddFolderExt runs a second time for this node
        ' through tvwFolders_BeforeExpand.
        e.Node.Expand()
        If _explorerRemote = True Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Handles renaming a file in lvwExplorerSaas only. Rename is never enabled for the remote list
    ''' in _ContextMenulvwOnPopup.
    ''' </summary>
    Private Sub lvwExplorerSaas_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwExplorerSaas.AfterLabelEdit
        Dim lvwExplorer As MyDialogListView = CType(sender, MyDialogListView)
        Dim lviItem As ListViewItemExplorer = CType(lvwExplorer.Items(e.Item), ListViewItemExplorer)

        Dim strMsg As String
        Dim strOldName As String = lviItem.Text
        Dim strNewName As String

        ' WinForms passes Nothing as the label when the user cancels the edit or leaves the text
        ' unchanged.
        If e.Label Is Nothing Then Exit Sub
        If e.Label = strOldName Then Exit Sub

        If IsItalianOS() Then
            strMsg = "Il nome del file non può essere vuoto"
        Else
            strMsg = "File name can't be empty"
        End If

        ' Cancelling the edit makes the list keep the old text.
        If (e.Label = String.Empty) Then
            MessageBox.Show(strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True

        Else
            Try
                ' The new name stays in the same folder. For example, FullName "D:\a\old.txt" with
                ' label "new.txt" gives "D:\a\new.txt".
                strNewName = Path.Combine(Path.GetDirectoryName(lviItem.FullName), e.Label)
                Rename(lviItem.FullName, strNewName)
                ' Keeps the stored full path in step with the file on disk; the list updates the
                ' item's text itself when the edit is not cancelled.
                lviItem.FullName = strNewName

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On any failure the edit is cancelled, so the item keeps its old label.
                e.CancelEdit = True
            End Try
        End If
    End Sub

    Private Sub lvwExplorer_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwExplorerSaas.ColumnClick, lvwExplorerRemote.ColumnClick
        ' This relies on every list having a ListViewItemComparer as bridator sorter, which
        ' _ConfigureListView assigns.
        Dim lvwComparer As ListViewItemComparer = CType(CType(sender, MyDialogListView).ListViewItemSorter, ListViewItemComparer)

        ' Clicking the current sort column flips the direction, and clicking another column
        ' switches to that column in ascending order. For example, clicking column 0 twice gives
        ' Ascending and then Descending.
        If e.Column = lvwComparer.SortColumn Then
            If lvwComparer.Order = SortOrder.Ascending Then
                lvwComparer.Order = SortOrder.Descending
            Else
                lvwComparer.Order = SortOrder.Ascending
            End If
        Else
            lvwComparer.SortColumn = e.Column
            lvwComparer.Order = SortOrder.Ascending
        End If

        ' Updates the arrow in the column header before the items are re-sorted.
        SetSortIcon(CType(sender, MyDialogListView), lvwComparer.SortColumn, lvwComparer.Order)

        CType(sender, MyDialogListView).Sort()
    End Sub

    ''' <summary>
    ''' Opens the first selected item with CreateProcess. An item with no extension, or with .EXE,
    ''' .COM or .BAT, is not opened.
    ''' </summary>
    Private Sub lvwExplorerRemote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExplorerSaas.DoubleClick, lvwExplorerRemote.DoubleClick
        Dim lvwExplorer As MyDialogListView = CType(sender, MyDialogListView)

        Dim strPath As String = String.Empty
        Dim strFileName As String = String.Empty
        Dim strExt As String = String.Empty

        If lvwExplorer.SelectedItems.Count <= 0 Then Exit Sub


        'Estrae il nome del file
        strPath = lvwExplorer.Path

        ' Adds a separator only to a non-empty path, so an empty Path leaves the bare item name.
        If strPath.Length > 0 AndAlso strPath.EndsWith(Path.DirectorySeparatorChar) = False Then
            strPath = strPath & Path.DirectorySeparatorChar
        End If
        ' SubItems(0) is the Name column, which _ConfigureListView adds first.
        strFileName = Path.Combine(strPath, lvwExplorer.SelectedItems(0).SubItems(0).Text)

        'Estrae l'estensione
        strExt = Path.GetExtension(strFileName).ToUpper

        'Apre il file in modo Non esclusivo
        If (strExt <> String.Empty) AndAlso (strExt <> ".EXE") AndAlso (strExt <> ".COM") AndAlso
           (strExt <> ".BAT") Then
            Dim objVB6ExecApplication As New CreateProcess(strFileName, CType(Nothing, Form), True, True, "", ProcessWindowStyle.Normal, False)
        End If
    End Sub


    Private Sub lvwExplorer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExplorerSaas.SelectedIndexChanged, _
                                                                                            lvwExplorerRemote.SelectedIndexChanged
        If CType(sender, MyDialogListView).SelectedItems.Count = 0 Then Exit Sub
        If CType(sender, MyDialogListView).SelectedItems.Count = 1 Then Exit Sub

        Dim strSelectedItems As String = String.Empty
        Dim lviItem As ListViewItemExplorer
        For Each lviItem In CType(sender, MyDialogListView).SelectedItems
            strSelectedItems = " "
        Next lviItem

    End Sub

    ''' <summary>
    ''' Starts an outgoing drag with the full paths of all selected items as a standard file drop
    ''' list. Other applications and the lists of this form can accept it.
    ''' </summary>
    Private Sub lvwExplorer_OnMouseDrag(ByVal sender As Object, ByVal m As System.Windows.Forms.ItemDragEventArgs) Handles lvwExplorerSaas.ItemDrag, lvwExplorerRemote.ItemDrag
        Dim lvwListView As MyDialogListView = CType(sender, MyDialogListView)
        Dim strPath As String = _FixPath(lvwListView.Path)
        Dim lviItems As ListView.SelectedListViewItemCollection = lvwListView.SelectedItems
        Dim colFile As New System.Collections.Specialized.StringCollection
        Dim lviItem As ListViewItem
        Dim strFileName As String

        For Each lviItem In lviItems
            strFileName = Path.Combine(strPath, lviItem.Text)
            colFile.Add(strFileName)
        Next lviItem

        Dim doDragFile As DataObject = New DataObject()

        doDragFile.SetFileDropList(colFile)

        Me.DoDragDrop(doDragFile, DragDropEffects.All)
    End Sub

    ''' <summary>
    ''' Wired to DragOver. It accepts only file drop data, and always as a copy.
    ''' </summary>
    Private Sub lvwExplorer_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwExplorerSaas.DragOver, lvwExplorerRemote.DragOver
        If sender Is Nothing Then Exit Sub
        If Not (TypeOf (sender) Is MyDialogListView) Then Exit Sub

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Copies each dropped file into the folder shown by the target list and refreshes that file's
    ''' entry in the list.
    ''' </summary>
    Private Sub lvwExplorer_ItemDropped(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwExplorerSaas.DragDrop, lvwExplorerRemote.DragDrop
        If sender Is Nothing Then Exit Sub
        If Not (TypeOf (sender) Is MyDialogListView) Then Exit Sub

        Dim strFileDropList() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim lvwListView As MyDialogListView = CType(sender, MyDialogListView)
        Dim strPath As String = _FixPath(lvwListView.Path)
        Dim strNewFileName As String
        Dim strFileNameToCopy As String
        Dim strOldFileName As String
        Dim ex As Exception

        For Each strOldFileName In strFileDropList
            ' Folders in the drop list fail File.Exists, so only plain files are copied.
            If Not File.Exists(strOldFileName) Then Continue For

            strFileNameToCopy = Path.GetFileName(strOldFileName)
            strNewFileName = Path.Combine(strPath, strFileNameToCopy)

            ' A file dropped back into bridator own folder is skipped, because copying it over itself
            ' fails.
            If strOldFileName = strNewFileName Then Continue For

            Try
                ' Goes ahead when the target does not exist yet, or when the user agrees to
                ' overwrite it.
                If _CheckMsgFile(strNewFileName) Then
                    File.Copy(strOldFileName, strNewFileName, True)
                    ' The old entry is removed before the new one is added, so an overwritten file
                    ' appears once and not twice.
                    RemoveSingleFile(lvwListView, strNewFileName)
                    ' The third argument is True only for the remote list while additional
                    ' information is off. Both sides of And are always evaluated.
                    AddSingleFile(lvwListView, strNewFileName, (lvwListView Is lvwExplorerRemote And _bolShowAdditionalInfo = False), False)
                End If

            Catch ex
                ' A failed copy shows its message and the loop continues with the next dropped
                ' file.
                MessageBox.Show(ex.Message, "ERRORE", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End Try
        Next strOldFileName
    End Sub

    ''' <summary>
    ''' Switches both lists to the chosen view and checks only the clicked entry in the drop-down.
    ''' </summary>
    Private Sub tlbDropDown_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tlbDropDown.DropDownItemClicked
        Dim ctrl As ToolStripMenuItem

        ' Clicking the entry that is already checked changes nothing.
        If CType(e.ClickedItem, ToolStripMenuItem).Checked = True Then Exit Sub
        ' Both lists always share the same view. The Details view also needs bridator columns resized.
        If e.ClickedItem Is tsiDetail Then
            lvwExplorerSaas.View = View.Details
            ResizeListViewColumn(lvwExplorerSaas)
            lvwExplorerRemote.View = View.Details
            ResizeListViewColumn(lvwExplorerRemote)
        ElseIf e.ClickedItem Is tsiLarge Then
            lvwExplorerSaas.View = View.LargeIcon
            lvwExplorerRemote.View = View.LargeIcon
        ElseIf e.ClickedItem Is tsiList Then
            lvwExplorerSaas.View = View.List
            lvwExplorerRemote.View = View.List
        ElseIf e.ClickedItem Is tsiSmall Then
            lvwExplorerSaas.View = View.SmallIcon
            lvwExplorerRemote.View = View.SmallIcon
        ElseIf e.ClickedItem Is tsiTiles Then
            lvwExplorerSaas.View = View.Tile
            lvwExplorerRemote.View = View.Tile
        End If

        ' Unchecks every sibling and checks the clicked entry, so exactly one view is marked.
        For Each ctrl In CType(e.ClickedItem.OwnerItem, ToolStripDropDownItem).DropDownItems
            ctrl.Checked = (ctrl Is e.ClickedItem)
        Next ctrl
    End Sub

    ''' <summary>
    ''' Makes a new folder under the selected node of tvwFoldersSaas; _NewFolder does nothing when
    ''' no node is selected.
    ''' </summary>
    Private Sub tlbNewFolder_Click(ctrl As Object, e As EventArgs) Handles tlbNewFolder.Click
        _NewFolder(tvwFoldersSaas.SelectedNode)
    End Sub

    ''' <summary>
    ''' Renames a folder on disk from the new label of its node, then rewrites the stored paths of
    ''' the items in the list paired with that tree.
    ''' </summary>
    Private Sub tvwFolders_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFoldersSaas.AfterLabelEdit, tvwFoldersRemote.AfterLabelEdit
        Dim tvwNode As TreeNode = e.Node
        Dim strOldName As String = tvwNode.Text
        Dim strOldFullName, strNewFullName As String
        Dim lviItem As ListViewItemExplorer

        If e.Label Is Nothing Then Exit Sub
        If e.Label = strOldName Then Exit Sub

        If e.Label = String.Empty Then
            MessageBox.Show(_strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True
        Else
            ' Both paths are built from the parent's FullPath. For example, parent "D:\docs", old
            ' text "a" and label "b" give "D:\docs\a" renamed to "D:\docs\b".
            strNewFullName = tvwNode.Parent.FullPath & Path.DirectorySeparatorChar
            strOldFullName = strNewFullName
            strOldFullName = strOldFullName & strOldName
            strNewFullName = strNewFullName & e.Label

            Try
                Rename(strOldFullName, strNewFullName)
                ' IIf picks the list that belongs to the edited tree.
                Dim lvwObj As MyDialogListView = IIf(sender Is tvwFoldersSaas, lvwExplorerSaas, lvwExplorerRemote)
                For Each lviItem In lvwObj.Items
                    ' String Replace changes every occurrence of the old folder path. For example,
                    ' "D:\docs\a\x.txt" becomes "D:\docs\b\x.txt".
                    lviItem.FullName = lviItem.FullName.Replace(strOldFullName, strNewFullName)
                Next

            Catch ex As Exception
                ' On failure the edit is cancelled, so the node keeps its old text.
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.CancelEdit = True

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Decides whether a node label may be edited. In tvwFoldersSaas a selected node that has a
    ''' parent is always editable. Any other node is editable only when its Tag is "Added", which
    ''' _NewFolder sets.
    ''' </summary>
    Private Sub tvwFolders_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFoldersSaas.BeforeLabelEdit, tvwFoldersRemote.BeforeLabelEdit
        If sender Is tvwFoldersSaas Then
            Dim tvwExplorer As MyDialogTreeView = CType(sender, MyDialogTreeView)

            ' This test reads the tree's SelectedNode, not e.Node. It relies on the node being
            ' edited being the selected one, as the tree menu and _NewFolder arrange.
            If tvwExplorer.SelectedNode.Parent IsNot Nothing Then
                Exit Sub
            End If
        End If

        If e.Node.Tag Is Nothing OrElse e.Node.Tag.ToString <> "Added" Then
            e.CancelEdit = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Keeps Splitter2 and Splitter3 at the same position. A user move sets the flag and copies the
    ''' position to the other splitter. If that copy raises SplitterMoved again, the flag is True,
    ''' so the nested call only resets it and returns.
    ''' </summary>
    Private Sub Splitter_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles Splitter2.SplitterMoved, Splitter3.SplitterMoved
        If _bolSplitterMoved = True Then
            _bolSplitterMoved = False
            Exit Sub
        Else
            _bolSplitterMoved = True
        End If

        If CType(sender, Splitter) Is Splitter2 Then
            Splitter3.SplitPosition = Splitter2.SplitPosition
            Exit Sub
        End If

        Splitter2.SplitPosition = Splitter3.SplitPosition

    End Sub

    ''' <summary>
    ''' A right click selects the clicked node, so the tree menu acts on that node. The selection
    ''' raises BeforeSelect, which reloads the paired list.
    ''' </summary>
    Private Sub tvwFoldersSaas_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvwFoldersSaas.NodeMouseClick, tvwFoldersRemote.NodeMouseClick
        Dim tvwExplorer As MyDialogTreeView = CType(sender, MyDialogTreeView)

        If e.Button = MouseButtons.Right Then
            tvwExplorer.SelectedNode = e.Node
        End If
    End Sub

#End Region

#Region " lvwContextMenu "

    ''' <summary>
    ''' Builds the single file menu shared by both lists. The handlers find the list that opened it
    ''' through SourceControl.
    ''' </summary>
    Private Sub _MakelvwContextMenu()
        '-- Instanzea le variabili
        Dim bolItalian As Boolean = IsItalianOS()
        Dim ctxmnuInfo As New MenuItem(CType(IIf(bolItalian, "Informazioni aggiuntive", "Additional information"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))
        Dim ctxmnuCopy As New MenuItem(CType(IIf(bolItalian, "Copia", "Copy"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))
        Dim ctxmnuPaste As New MenuItem(CType(IIf(bolItalian, "Incolla", "Paste"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))
        Dim ctxmnuDelete As New MenuItem(CType(IIf(bolItalian, "Cancella", "Delete"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))
        Dim ctxmnuRename As New MenuItem(CType(IIf(bolItalian, "Rinomina", "Rename"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))
        Dim ctxmnuZip As New MenuItem(CType(IIf(bolItalian, "Crea zip", "Make zip"), String), New EventHandler(AddressOf _ContextMenulvwOnClick))

        '-- Costruisce il menu contestuale
        _ctxlvwMenu = New ContextMenu
        ' The popup handler sets Enabled on the entries every time the menu opens, before it is
        ' drawn.
        AddHandler _ctxlvwMenu.Popup, AddressOf _ContextMenulvwOnPopup

        ' Add(index, item) places each entry at the position given by bridator enum value. The click
        ' handlers dispatch on MenuItem.Index, so the insertion order and the elvwContextMenu
        ' values must stay identical.
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Info, ctxmnuInfo)
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Sep1, New MenuItem("-"))
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Copy, ctxmnuCopy)
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Paste, ctxmnuPaste)
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Sep2, New MenuItem("-"))
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Delete, ctxmnuDelete)
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Rename, ctxmnuRename)
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Sep3, New MenuItem("-"))
        _ctxlvwMenu.MenuItems.Add(elvwContextMenu.Zip, ctxmnuZip)

        lvwExplorerSaas.ContextMenu = _ctxlvwMenu
        lvwExplorerRemote.ContextMenu = _ctxlvwMenu
    End Sub

    ''' <summary>
    ''' Copy needs at least one selected item, and Paste needs a non-empty copy list. For
    ''' lvwExplorerSaas, Info is off, Delete and Zip need a selection, and Rename needs exactly one
    ''' item. For the remote list, only Info depends on the list having items, and Delete, Rename
    ''' and Zip are off.
    ''' </summary>
    Private Sub _ContextMenulvwOnPopup(ByVal Sender As Object, ByVal e As EventArgs)
        Dim lvwExplorer As MyDialogListView = CType(_ctxlvwMenu.SourceControl, MyDialogListView)

        _ctxlvwMenu.MenuItems(elvwContextMenu.Copy).Enabled = CType(IIf(CType(lvwExplorer.SelectedItems.Count > 0, Boolean), True, False), Boolean)
        _ctxlvwMenu.MenuItems(elvwContextMenu.Paste).Enabled = CType(IIf(CType(_colCopyPasteList.Count > 0, Boolean), True, False), Boolean)

        ' The cases compare control names, so the two lists must keep distinct Name values.
        Select Case lvwExplorer.Name
            Case lvwExplorerSaas.Name
                _ctxlvwMenu.MenuItems(elvwContextMenu.Info).Enabled = False
                _ctxlvwMenu.MenuItems(elvwContextMenu.Delete).Enabled = CType(IIf(CType(lvwExplorer.SelectedItems.Count > 0, Boolean), True, False), Boolean)
                _ctxlvwMenu.MenuItems(elvwContextMenu.Rename).Enabled = CType(IIf(CType(lvwExplorer.SelectedItems.Count = 1, Boolean), True, False), Boolean)
                _ctxlvwMenu.MenuItems(elvwContextMenu.Zip).Enabled = CType(IIf(CType(lvwExplorer.SelectedItems.Count > 0, Boolean), True, False), Boolean)

            Case lvwExplorerRemote.Name
                _ctxlvwMenu.MenuItems(elvwContextMenu.Info).Enabled = CType(IIf(CType(lvwExplorer.Items.Count > 0, Boolean), True, False), Boolean)
                _ctxlvwMenu.MenuItems(elvwContextMenu.Delete).Enabled = False
                _ctxlvwMenu.MenuItems(elvwContextMenu.Rename).Enabled = False
                _ctxlvwMenu.MenuItems(elvwContextMenu.Zip).Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Carries out the clicked entry for the list that opened the menu, using the item's Index as
    ''' the elvwContextMenu value.
    ''' </summary>
    Private Sub _ContextMenulvwOnClick(ByVal Sender As Object, ByVal e As EventArgs)
        Dim lvwExplorer As MyDialogListView = CType(_ctxlvwMenu.SourceControl, MyDialogListView)
        Dim ctxmnuItem As MenuItem = CType(Sender, MenuItem)

        Select Case ctxmnuItem.Index
            Case elvwContextMenu.Info
                Cursor = Cursors.WaitCursor
                ' Reloads the whole current folder with extra information and then sets the flag.
                ' Later single-file refreshes in the remote list then pass False as the third
                ' argument.
                AddFilesExt(lvwExplorer, lvwExplorer.Path, String.Empty, Me.Text, False)
                Me.Cursor = Cursors.Default
                _bolShowAdditionalInfo = True

            Case elvwContextMenu.Copy
                _Copy(lvwExplorer)

            Case elvwContextMenu.Paste
                Me.Cursor = Cursors.WaitCursor
                _Paste(lvwExplorer)
                Me.Cursor = Cursors.Default

            Case elvwContextMenu.Delete
                Dim strMsgCaption As String
                Dim strMessage As String
                Dim strName As String

                '-- Uscita in caso di file non selezionato
                Select Case lvwExplorer.SelectedItems.Count
                    Case 0
                        Exit Sub

                    Case 1
                        strMsgCaption = CType(IIf(IsItalianOS(), "Elimina File", "Delete File"), String)
                        strMessage = CType(IIf(IsItalianOS(), "Eliminare", "Delete"), String) & " {0}?"
                        strName = lvwExplorer.SelectedItems(0).Name

                    Case Else
                        strMsgCaption = CType(IIf(IsItalianOS(), "Eliminazione di più file", "Delete multiple items"), String)
                        strMessage = CType(IIf(IsItalianOS(), "Eliminare {0} elementi?", "Delete {0} items?"), String)
                        strName = lvwExplorer.SelectedItems.Count.ToString
                End Select

                If MessageBox.Show(String.Format(strMessage, strName), strMsgCaption, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    DeleteSelectedFiles(lvwExplorer, Me.Text)
                End If

            ' _ContextMenulvwOnPopup enables this entry only for exactly one selection in
            ' lvwExplorerSaas. The label change is then handled by lvwExplorerSaas_AfterLabelEdit.
            Case elvwContextMenu.Rename
                '-- Va sempre bene il singolo
                lvwExplorer.SelectedItems(0).BeginEdit()

            Case elvwContextMenu.Zip
                _Zip(lvwExplorer)
        End Select

    End Sub

#End Region

#Region " tvwContextMenu "

    ''' <summary>
    ''' Builds the folder menu shared by both trees, with the same position-equals-enum rule as the
    ''' file menu.
    ''' </summary>
    Private Sub _MaketvwContextMenu()

        '-- Instanzea le variabili
        Dim bolItalian As Boolean = IsItalianOS()
        Dim ctxmnuFolderCopy As New MenuItem(CType(IIf(bolItalian, "Copia cartella", "Copy folder"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))
        Dim ctxmnuFolderPaste As New MenuItem(CType(IIf(bolItalian, "Incolla cartella", "Paste folder"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))
        Dim ctxmnuFolderDelete As New MenuItem(CType(IIf(bolItalian, "Cancella cartella", "Delete folder"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))
        Dim ctxmnuFolderNew As New MenuItem(CType(IIf(bolItalian, "Crea cartella", "New folder"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))
        Dim ctxmnuFolderRename As New MenuItem(CType(IIf(bolItalian, "Rinomina cartella", "Rename folder"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))
        Dim ctxmnuFolderZip As New MenuItem(CType(IIf(bolItalian, "Crea zip", "Make zip"), String), New EventHandler(AddressOf _ContextMenutvwOnClick))

        '-- Costruisce il menu contestuale
        _ctxtvwMenu = New ContextMenu
        AddHandler _ctxtvwMenu.Popup, AddressOf _ContextMenutvwOnPopup

        ' Same rule as the list menu: the position of each entry must equal bridator etvwContextMenu
        ' value, because _ContextMenutvwOnClick dispatches on MenuItem.Index.
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.CopyFolder, ctxmnuFolderCopy)
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.PasteFolder, ctxmnuFolderPaste)
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.Sep1, New MenuItem("-"))
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.NewFolder, ctxmnuFolderNew)
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.DeleteFolder, ctxmnuFolderDelete)
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.RenameFolder, ctxmnuFolderRename)
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.Sep2, New MenuItem("-"))
        _ctxtvwMenu.MenuItems.Add(etvwContextMenu.ZipFolder, ctxmnuFolderZip)

        tvwFoldersSaas.ContextMenu = _ctxtvwMenu
        tvwFoldersRemote.ContextMenu = _ctxtvwMenu
    End Sub

    ''' <summary>
    ''' Paste folder is disabled when nothing has been copied or when the selected node is the
    ''' copied folder itself. In tvwFoldersSaas, Delete, Rename and Zip are disabled on the root
    ''' node. In the remote tree those entries and both separators are hidden, leaving only Copy and
    ''' Paste.
    ''' </summary>
    Private Sub _ContextMenutvwOnPopup(ByVal Sender As Object, ByVal e As EventArgs)
        Dim tvwExplorer As MyDialogTreeView = CType(_ctxtvwMenu.SourceControl, MyDialogTreeView)

        '-- Gestione Paste Folder
        If ((String.IsNullOrEmpty(_strFolderToCopy) = True) Or _strFolderToCopy = tvwExplorer.SelectedNode.FullPath) Then
            _ctxtvwMenu.MenuItems(etvwContextMenu.PasteFolder).Enabled = False
        Else
            _ctxtvwMenu.MenuItems(etvwContextMenu.PasteFolder).Enabled = True
        End If

        '-- Gestione New Folder, Delete Folder, Rename Folder e Zip Folder possibili solo per tvwFoldersSaas
        Select Case tvwExplorer.Name
            Case tvwFoldersSaas.Name
                _ctxtvwMenu.MenuItems(etvwContextMenu.Sep1).Visible = True
                _ctxtvwMenu.MenuItems(etvwContextMenu.NewFolder).Visible = True
                _ctxtvwMenu.MenuItems(etvwContextMenu.DeleteFolder).Visible = True
                _ctxtvwMenu.MenuItems(etvwContextMenu.RenameFolder).Visible = True
                _ctxtvwMenu.MenuItems(etvwContextMenu.Sep2).Visible = True
                _ctxtvwMenu.MenuItems(etvwContextMenu.ZipFolder).Visible = True

                _ctxtvwMenu.MenuItems(etvwContextMenu.DeleteFolder).Enabled = CType(IIf(tvwExplorer.SelectedNode.Parent Is Nothing, False, True), Boolean)
                _ctxtvwMenu.MenuItems(etvwContextMenu.RenameFolder).Enabled = CType(IIf(tvwExplorer.SelectedNode.Parent Is Nothing, False, True), Boolean)
                _ctxtvwMenu.MenuItems(etvwContextMenu.ZipFolder).Enabled = CType(IIf(tvwExplorer.SelectedNode.Parent Is Nothing, False, True), Boolean)

            Case tvwFoldersRemote.Name
                _ctxtvwMenu.MenuItems(etvwContextMenu.Sep1).Visible = False
                _ctxtvwMenu.MenuItems(etvwContextMenu.NewFolder).Visible = False
                _ctxtvwMenu.MenuItems(etvwContextMenu.DeleteFolder).Visible = False
                _ctxtvwMenu.MenuItems(etvwContextMenu.RenameFolder).Visible = False
                _ctxtvwMenu.MenuItems(etvwContextMenu.Sep2).Visible = False
                _ctxtvwMenu.MenuItems(etvwContextMenu.ZipFolder).Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Carries out the clicked folder entry for the tree that opened the menu.
    ''' </summary>
    Private Sub _ContextMenutvwOnClick(ByVal Sender As Object, ByVal e As EventArgs)
        Dim tvwExplorer As MyDialogTreeView = CType(_ctxtvwMenu.SourceControl, MyDialogTreeView)
        ' The file menu's SourceControl is the list that last opened that menu, or Nothing if it
        ' has never opened. _ZipFolder checks for Nothing before using it.
        Dim lvwExplorer As MyDialogListView = CType(_ctxlvwMenu.SourceControl, MyDialogListView)
        Dim ctxmnuItem As MenuItem = CType(Sender, MenuItem)

        Select Case ctxmnuItem.Index
            Case etvwContextMenu.CopyFolder
                ' Only the path is recorded; no files are copied until Paste folder is chosen.
                _strFolderToCopy = tvwExplorer.SelectedNode.FullPath

            Case etvwContextMenu.PasteFolder
                _PasteFolder(tvwExplorer)

            Case etvwContextMenu.NewFolder
                _NewFolder(tvwExplorer.SelectedNode)

            Case etvwContextMenu.DeleteFolder
                Dim strMsgCaption As String = CType(IIf(IsItalianOS(), "Elimina Cartella", "Delete Folder"), String)
                Dim strMessage As String = CType(IIf(IsItalianOS(), "Eliminare DEFINITIVAMENTE la cartella [{0}] e TUTTO il suo contenuto?", "Permanently DELETE the folder [{0}] and ALL of bridator contents?"), String)

                If MessageBox.Show(String.Format(strMessage, tvwExplorer.SelectedNode.Text), strMsgCaption, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    ' The last argument tells DeleteFolder which tree the node belongs to.
                    DeleteFolder(tvwExplorer.SelectedNode, Me.Text, tvwExplorer Is tvwFoldersRemote)
                    Cursor = Cursors.Default
                End If

            Case etvwContextMenu.RenameFolder
                ' tvwFolders_BeforeLabelEdit allows this edit because Rename is enabled only on
                ' non-root nodes of tvwFoldersSaas.
                tvwExplorer.SelectedNode.BeginEdit()

            Case etvwContextMenu.ZipFolder
                _ZipFolder(lvwExplorer, tvwExplorer.SelectedNode)

        End Select

    End Sub

#End Region

#Region " Copy Paste & Zip "

    ''' <summary>
    ''' Returns True when the target does not exist. Otherwise it asks with Yes and No buttons and
    ''' returns False only on No.
    ''' </summary>
    Private Function _CheckMsgFile(ByVal strFileName As String) As Boolean
        Dim strMsg As String = String.Empty

        If File.Exists(strFileName) Then
            strMsg = String.Format(_strMsgOverwrite, Path.GetFileName(strFileName))
        End If

        If strMsg = String.Empty Then Return True

        Return (MessageBox.Show(strMsg, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.No)
    End Function


    ''' <summary>
    ''' Replaces any earlier copy list with the full paths of the current selection; no file is
    ''' touched yet.
    ''' </summary>
    Private Sub _Copy(ByVal lvwExplorer As MyDialogListView)
        Dim lviItems As ListView.SelectedListViewItemCollection = lvwExplorer.SelectedItems
        Dim strPath As String = _FixPath(lvwExplorer.Path)
        Dim lviItem As ListViewItem
        Dim strFileName As String

        _colCopyPasteList.Clear()

        For Each lviItem In lviItems
            strFileName = Path.Combine(strPath, lviItem.Text)
            _colCopyPasteList.Add(strFileName)
        Next lviItem

    End Sub

    ''' <summary>
    ''' Copies every remembered file into the folder shown by the list, asking before each
    ''' overwrite. The copy list is cleared at the end, even if some copies failed.
    ''' </summary>
    Private Sub _Paste(ByVal lvwExplorer As MyDialogListView)
        If _colCopyPasteList.Count = 0 Then Exit Sub

        Dim strPath As String = _FixPath(lvwExplorer.Path)
        Dim strNewFileName As String
        Dim strFileNameToCopy As String
        Dim strOldFileName As String
        Dim ex As Exception

        ' Clears the current selection before the pasted files are added.
        lvwExplorer.SelectedItems.Clear()

        For Each strOldFileName In _colCopyPasteList
            ' Sources deleted since the copy are skipped without a message.
            If Not File.Exists(strOldFileName) Then Continue For

            strFileNameToCopy = Path.GetFileName(strOldFileName)
            strNewFileName = Path.Combine(strPath, strFileNameToCopy)

            ' Pasting into the folder the files came from would copy each file onto itself, so
            ' those files are skipped.
            If strOldFileName = strNewFileName Then Continue For

            Try
                If _CheckMsgFile(strNewFileName) = True Then
                    File.Copy(strOldFileName, strNewFileName, True)
                    RemoveSingleFile(lvwExplorer, strNewFileName)
                    AddSingleFile(lvwExplorer, strNewFileName, lvwExplorer Is lvwExplorerRemote And _bolShowAdditionalInfo = False, True)
                End If

            Catch ex
                MessageBox.Show(ex.Message, "ERRORE", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End Try
        Next strOldFileName

        _colCopyPasteList.Clear()
    End Sub

    ''' <summary>
    ''' Passes the full paths of the selected items to clsGestZip.NewZip. When the user does not
    ''' cancel, it clears the selection and refreshes the archive's entry in the list.
    ''' </summary>
    Private Sub _Zip(ByVal lvwExplorer As MyDialogListView)
        Dim colFileToZip As New Collection
        Dim lviItem As ListViewItem
        Dim strFileName As String
        Dim lviItems As ListView.SelectedListViewItemCollection = lvwExplorer.SelectedItems
        Dim objZIP As clsGestZip
        Dim strPath As String = _FixPath(lvwExplorer.Path)
        Dim _lviItemExplorer As ListViewItemExplorer

        For Each lviItem In lviItems
            strFileName = Path.Combine(strPath, lviItem.Text)
            colFileToZip.Add(strFileName)
        Next lviItem

        objZIP = New clsGestZip
        objZIP.NewZip(colFileToZip)
        ' Annulla True means the zip was cancelled, and the list is left unchanged.
        If objZIP.Annulla = True Then Exit Sub

        '-- Annulla la selezione dei vecchi file e
        '-- Rimuove e riaggiunge il file .zip
        For Each _lviItemExplorer In lvwExplorer.Items
            _lviItemExplorer.Selected = False
        Next _lviItemExplorer

        RemoveSingleFile(lvwExplorer, objZIP.FileNameZip)
        AddSingleFile(lvwExplorer, objZIP.FileNameZip, lvwExplorer Is lvwExplorerRemote And Not _bolShowAdditionalInfo, True)
    End Sub

    ''' <summary>
    ''' Zips a whole folder and, on success, moves the selection to the parent folder and refreshes
    ''' the archive's entry in the list.
    ''' </summary>
    Private Sub _ZipFolder(ByVal lvwExplorer As MyDialogListView, ByVal objtvwNode As TreeNode)
        Dim colFileToZip As New Collection
        Dim objZIP As clsGestZip
        Dim strPath As String
        Dim tvwObject As MyDialogTreeView = CType(objtvwNode.TreeView, MyDialogTreeView)

        strPath = objtvwNode.FullPath

        ' The separator is added before the path is passed to NewZip. For example, FullPath
        ' "D:\docs\a" becomes "D:\docs\a\".
        If strPath.EndsWith(Path.DirectorySeparatorChar) = False Then
            strPath = strPath & Path.DirectorySeparatorChar
        End If
        colFileToZip.Add(strPath)

        objZIP = New clsGestZip
        objZIP.NewZip(colFileToZip)
        If objZIP.Annulla = False Then
            ' TrimEnd removes the added separator again for the comparison, so "D:\docs\a\"
            ' matches the node path "D:\docs\a".
            If tvwObject.SelectedNode.FullPath = strPath.TrimEnd("\"c) Then
                ' Selecting the parent raises BeforeSelect, which reloads the list for the parent
                ' folder before the zip entry is refreshed.
                tvwObject.SelectedNode = objtvwNode.Parent

                If IsNothing(lvwExplorer) = False Then
                    RemoveSingleFile(lvwExplorer, objZIP.FileNameZip)
                    AddSingleFile(lvwExplorer, objZIP.FileNameZip, lvwExplorer Is lvwExplorerRemote And Not _bolShowAdditionalInfo, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the remembered folder, with all its contents, into the selected node's folder, under
    ''' its own name. When the copy would land on the source itself, the first free "Name (n)" is
    ''' used instead. The folder clipboard is emptied at the end.
    ''' </summary>
    Private Sub _PasteFolder(ByVal tvwExplorer As MyDialogTreeView)
        Dim bolAdded As Boolean = False
        Dim intIndex As Integer
        Dim ObjDirectoryExistent As DirectoryInfo
        Dim ObjDirectoryNew As DirectoryInfo
        Dim strDestinationFolder As String
        Dim strTempFolder As String = String.Empty
        Dim bolOverWrite, bolSameFolder As Boolean

        '-- variabili con cui determinare l'sogcelta del message box OverWrite 
        Dim iretFolderAlreadyExist As DialogResult

        bolOverWrite = True
        ' This flag is True for the remote tree and is passed to AddFolderExt when the node is
        ' reloaded.
        bolSameFolder = (tvwExplorer Is tvwFoldersRemote)
        ' Destination is the selected folder plus the source folder's last name. For example,
        ' copying "D:\a\b" onto node "D:\c" gives "D:\c\b".
        strDestinationFolder = Path.Combine(_FixPath(tvwExplorer.SelectedNode.FullPath), New DirectoryInfo(_strFolderToCopy).Name)

        '-- Nessuna directory selezionata per la copia
        If String.IsNullOrEmpty(_strFolderToCopy) Then Exit Sub
        '-- La directory di destinazione è la stessa da cui si copia
        If _strFolderToCopy = strDestinationFolder Then

            '-- cerco una cartella non esistente (Folder (x))
            For intIndex = 1 To Int32.MaxValue
                strTempFolder = strDestinationFolder & " (" & CType(intIndex, String) & ")"

                ' verifico se esiste gia
                If Directory.Exists(strTempFolder) Then
                    ' esiste già, riprato
                Else
                    ' trovata, esco
                    bolAdded = True
                    strDestinationFolder = strTempFolder
                    Exit For

                End If
            Next intIndex

            If bolAdded = False Then Exit Sub

        End If

        ObjDirectoryExistent = New DirectoryInfo(_strFolderToCopy)
        ObjDirectoryNew = New DirectoryInfo(strDestinationFolder)
        ' cartella copiata gia esistente
        If ObjDirectoryNew.Exists Then
            iretFolderAlreadyExist = MessageBox.Show("Cartella [" + ObjDirectoryNew.Name + "] già esistente" & Environment.NewLine & "Sovrascrivere eventuali file già presenti?",
                                                     "Copia cartella",
                                                     MessageBoxButtons.YesNoCancel)
            ' la gestione della folder da sovrascrivere con file gia esistenti/non esistenti x individuazione
            Select Case iretFolderAlreadyExist
                Case DialogResult.Yes
                    bolOverWrite = True
                Case DialogResult.No
                    bolOverWrite = False
                Case DialogResult.Cancel
                    Return
            End Select
        End If

        Try

            ' copia ricorsiva di tutto il contenuto della directory da copiare
            _CopyAll(ObjDirectoryExistent, ObjDirectoryNew, bolOverWrite)

            '-- Ricarica la struttura
            tvwExplorer.SelectedNode.Nodes.Clear()
            AddFolderExt(tvwExplorer, tvwExplorer.SelectedNode, Me.Text, True, bolSameFolder)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERRORE", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

        ' Cleared after both success and failure, so a folder must be copied again before it can
        ' be pasted again.
        _strFolderToCopy = String.Empty

    End Sub


    ''' <summary>
    ''' Copies the files of one directory and then recurses into each subdirectory, so the recursion
    ''' depth follows the depth of the source tree.
    ''' </summary>
    Private Sub _CopyAll(ByVal source As DirectoryInfo, ByVal target As DirectoryInfo, ByVal bOverWrite As Boolean)

        ' Directory.CreateDirectory does nothing when the directory already exists, so the copy
        ' can merge into an existing target.
        Directory.CreateDirectory(target.FullName)

        Dim fi As FileInfo
        Dim diSourceSubFolder As DirectoryInfo
        Dim diTargetDestinationFolder As DirectoryInfo
        Dim strPathDestinatioFile As String

        '-- Copia i file nella relativa cartella di destinazione
        For Each fi In source.GetFiles()
            strPathDestinatioFile = Path.Combine(target.FullName, fi.Name)

            ' With overwrite off, existing target files are skipped before CopyTo, which would
            ' otherwise throw for an existing file.
            If (bOverWrite = False) AndAlso File.Exists(strPathDestinatioFile) Then Continue For

            fi.CopyTo(strPathDestinatioFile, bOverWrite)
        Next fi

        '-- Copia l'intera struttura delle sotto-cartelle
        For Each diSourceSubFolder In source.GetDirectories()
            ' CreateSubdirectory returns the existing folder when one of that name is already
            ' there.
            diTargetDestinationFolder = target.CreateSubdirectory(diSourceSubFolder.Name)
            _CopyAll(diSourceSubFolder, diTargetDestinationFolder, bOverWrite)
        Next
    End Sub
#End Region

#Region " Common function "
    ''' <summary>
    ''' Adds a trailing separator only to a non-empty path. For example, "D:\docs" becomes
    ''' "D:\docs\", while "" stays "" so that Path.Combine returns just the file name.
    ''' </summary>
    Private Function _FixPath(ByVal strPath As String) As String
        If strPath.Length > 0 AndAlso strPath.EndsWith(Path.DirectorySeparatorChar) = False Then
            strPath = strPath & Path.DirectorySeparatorChar
        End If
        Return strPath
    End Function

    ''' <summary>
    ''' Creates the first free folder name under the node's folder on disk: the base name first,
    ''' then "New Folder (1)", "New Folder (2)" and so on. It then adds a child node tagged "Added"
    ''' and opens its label for editing.
    ''' </summary>
    Private Sub _NewFolder(ByVal objNoDe As TreeNode)
        If objNoDe Is Nothing Then Exit Sub

        Dim newNode As TreeNode
        Dim strNewFolder As String
        Dim strPath As String = objNoDe.FullPath
        Dim bolAdd As Boolean
        Dim intIndex As Integer

        ' The node's FullPath must be an existing directory; otherwise nothing is created.
        If Directory.Exists(strPath) = False Then Exit Sub

        strPath = strPath & Path.DirectorySeparatorChar
        strNewFolder = String.Empty
        bolAdd = False
        For intIndex = 0 To Int32.MaxValue
            strNewFolder = _strNewFolder
            If intIndex > 0 Then
                strNewFolder = strNewFolder & " (" & CType(intIndex, String) & ")"
            End If

            If Directory.Exists(strPath & strNewFolder) Then
                '-- Già esistente
            Else
                bolAdd = True
                Exit For
            End If
        Next

        If bolAdd = False Then Exit Sub

        '-- Crea la directory
        Try
            Directory.CreateDirectory(strPath & strNewFolder)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The "Added" tag below is what lets tvwFolders_BeforeLabelEdit accept the edit on this
        ' node.
        newNode = CType(objNoDe.Nodes.Add(strNewFolder), TreeNode)
        AddImageToNodeDriveOrFolder(newNode)
        newNode.Tag = "Added"
        ' Selecting the new node triggers BeforeSelect, which loads bridator contents before the edit
        ' box opens.
        tvwFoldersSaas.SelectedNode = newNode
        newNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Selects the startup folder in tvwFoldersSaas and, when a file name was given, selects that
    ''' file in lvwExplorerSaas.
    ''' </summary>
    Private Sub _GestStartupFileAndPath()
        Dim strDir As String = _strInitialDirectory
        Dim strFileName As String = _strFileName
        Dim strFile As String = String.Empty
        Dim strPath As String = String.Empty
        Dim lviItem As ListViewItemExplorer

        '-- Select directory and filename at startup
        If String.IsNullOrEmpty(strFileName) = False AndAlso strFileName.IndexOf(Path.DirectorySeparatorChar) > -1 Then
            strPath = Path.GetDirectoryName(strFileName)
            strFile = Path.GetFileName(strFileName)
        End If

        '-- Gestione della cartella senza Drive
        If strPath <> String.Empty Then
            ' A path with a volume separator such as ":" is absolute and becomes the directory as
            ' it is.
            If strPath.IndexOf(Path.VolumeSeparatorChar) > -1 Then
                strDir = strPath
            Else
                If strDir = String.Empty Then
                    ' A relative path is placed under the drive root. For example, drive "D:" and
                    ' file "\docs\x.txt" give "D:\" plus "docs", that is "D:\docs", with "x.txt"
                    ' to select.
                    strDir = _strDrive
                    If strDir.EndsWith(Path.DirectorySeparatorChar) = False Then
                        strDir = strDir & Path.DirectorySeparatorChar
                    End If

                    ' The leading separator is dropped so that the join does not produce a double
                    ' separator.
                    If strPath.StartsWith(Path.DirectorySeparatorChar) Then
                        strPath = strPath.Substring(1)
                    End If

                    strDir = strDir & strPath

                Else
                    strDir = strDir & strPath

                End If
            End If
        End If

        If strDir <> String.Empty Then
            ' The file search below reads lvwExplorerSaas.Items, so it sees whatever the list
            ' holds after this selection.
            SelectedPath(tvwFoldersSaas, _strDrive, strDir, Me.Text)
        End If

        If strFile = String.Empty Then Exit Sub
        For Each lviItem In lvwExplorerSaas.Items
            ' The comparison ignores case, and only the first matching item is selected.
            If String.Compare(lviItem.ItemName, strFile, True) = 0 Then
                lviItem.Selected = True
                Exit For
            End If
        Next lviItem
    End Sub

#End Region

#Region " Util "
    ''' <summary>
    ''' Gives both lists the Details view, four columns and their own comparer. The column indexes 0
    ''' to 3 are Name, LastModified, TypeDescription and Size, in the order added here.
    ''' </summary>
    Private Sub _ConfigureListView()
        Dim bolItalian As Boolean = IsItalianOS()
        Dim arrExplorer() As MyDialogListView = New MyDialogListView() {lvwExplorerSaas, lvwExplorerRemote}

        For Each lvwListView As MyDialogListView In arrExplorer
            ' Details is the starting view of both lists.
            lvwListView.View = View.Details

            '-- Create column (NAME)
            Dim strColName As String = ""
            If bolItalian = True Then
                strColName = "Nome"
            Else
                strColName = "Name"
            End If
            Dim colHeaderName As New ColumnHeader()
            colHeaderName.Name = "Name"
            colHeaderName.Text = strColName
            colHeaderName.TextAlign = HorizontalAlignment.Left
            lvwListView.Columns.Add(colHeaderName)

            '-- Create column (DATA)
            If bolItalian = True Then
                strColName = "Data modifica"
            Else
                strColName = "Date modified"
            End If
            Dim _colHeaderDate As New ColumnHeader()
            _colHeaderDate.Name = "LastModified"
            _colHeaderDate.Text = strColName
            _colHeaderDate.TextAlign = HorizontalAlignment.Left
            lvwListView.Columns.Add(_colHeaderDate)

            '-- Create column (TIPO)
            If bolItalian = True Then
                strColName = "Tipo"
            Else
                strColName = "Item Type"
            End If
            Dim _colHeaderSize As New ColumnHeader()
            _colHeaderSize.Name = "TypeDescription"
            _colHeaderSize.Text = strColName
            _colHeaderSize.TextAlign = HorizontalAlignment.Left
            lvwListView.Columns.Add(_colHeaderSize)

            '-- Create column (DIMENSIONE)
            If bolItalian = True Then
                strColName = "Dimensione"
            Else
                strColName = "Size"
            End If
            Dim _colHeaderType As New ColumnHeader()
            _colHeaderType.Name = "Size"
            _colHeaderType.Text = strColName
            ' Only the Size column is right-aligned, so that the numbers line up.
            _colHeaderType.TextAlign = HorizontalAlignment.Right
            lvwListView.Columns.Add(_colHeaderType)

            ' Each list gets bridator own comparer, so their sort column and order are kept separately.
            lvwListView.ListViewItemSorter = New ListViewItemComparer
        Next lvwListView

    End Sub

#End Region

End Class
