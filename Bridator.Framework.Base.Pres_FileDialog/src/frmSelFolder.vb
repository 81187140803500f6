''' <summary>
''' Lets the user pick a folder on one drive from a tree, create new folders and rename the ones
''' just created. The constructor switches visual styles on for the whole application, localizes the
''' captions and checks the drive, and FormClosed restores the earlier state. Load builds the tree
''' and preselects SelectedPath, so that property must be set before the form is shown. Branches are
''' filled when a node is expanded or selected. On close, SelectedPath gets the selected node's
''' FullPath for OK and is emptied otherwise.
''' </summary>
Public Class frmSelFolder
    Dim _enRootFolder As Environment.SpecialFolder
    Dim _strDrive As String
    Dim _strSelectedPath As String
    Dim _strNewFolder As String
    Dim _strMsg As String
    Dim _enPrevVisualStyleState As VisualStyles.VisualStyleState

    Public Sub New(ByVal strDrive As String)
        _enPrevVisualStyleState = Application.VisualStyleState
        Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
        ' Set before InitializeComponent so the controls built there inherit the message box font
        ' unless the designer gives them their own.
        Me.Font = SystemFonts.MessageBoxFont
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Call GestSystem.ApplyExplorerTheme(Me.tvwFolders.Handle)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        _strDrive = strDrive
        If GestSystem.IsItalianOS Then
            Me.Text = "Selezionare la cartella"
            Me.btnNewFolder.Text = "Nuova Cartella"
            Me.btnCancella.Text = "Annulla"
            _strNewFolder = "Nuova Cartella"
            _strMsg = "Il nome della directory non può essere vuoto"
        Else
            Me.Text = "Browse for folder"
            Me.btnNewFolder.Text = "Make New Folder"
            Me.btnCancella.Text = "Cancel"
            _strNewFolder = "New Folder"
            _strMsg = "Directory name can't be empty"
        End If
        ' Cancel is the default, so closing from the title bar, or after the drive check fails,
        ' reports Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Dim strTemp As String = _strDrive
        ' A bare drive such as "C:" becomes "C:\", so Exists tests the drive root rather than the
        ' current directory on that drive.
        If Not strTemp.EndsWith(IO.Path.DirectorySeparatorChar) Then strTemp = strTemp + IO.Path.DirectorySeparatorChar
        If System.IO.Directory.Exists(strTemp) = False Then
            ' On a missing drive only the message is shown; the form is still built and the caller
            ' can still show it.
            MessageBox.Show("Il drive " & _strDrive & " non esiste", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End If
    End Sub

    Public Property Description() As String
        Get
            Return lblDescription.Text
        End Get
        Set(ByVal Value As String)
            lblDescription.Text = Value
        End Set
    End Property
    Public Property RootFolder() As Environment.SpecialFolder
        Get
            Return _enRootFolder
        End Get
        Set(ByVal Value As Environment.SpecialFolder)
            _enRootFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' Read once by Load to preselect a node; FormClosing then overwrites it with the result.
    ''' </summary>
    Public Property SelectedPath() As String
        Get
            Return _strSelectedPath
        End Get
        Set(ByVal Value As String)
            _strSelectedPath = Value
        End Set
    End Property
    Public Property ShowNewFolderButton() As Boolean
        Get
            Return btnNewFolder.Visible
        End Get
        Set(ByVal Value As Boolean)
            btnNewFolder.Visible = Value
        End Set
    End Property
    Public Sub Reset()
        _strSelectedPath = String.Empty
        _enRootFolder = Environment.SpecialFolder.MyComputer
        btnNewFolder.Visible = True
        lblDescription.Text = String.Empty
    End Sub

    Private Sub frmSelFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The root node for the drive has to exist before SelectedPath can pick a node in the
        ' tree.
        Call GestDirAndFiles.AddFirstNode(Me.tvwFolders, _strDrive, Me.Text, False)
        Call GestDirAndFiles.SelectedPath(Me.tvwFolders, _strDrive, _strSelectedPath, Me.Text)
    End Sub

    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferma.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmSelFolder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim objNode As TreeNode = Me.tvwFolders.SelectedNode
        ' The FullPath of the selected node is kept only for OK; OK with no node selected becomes
        ' Cancel with an empty path.
        If Not objNode Is Nothing AndAlso Me.DialogResult = Windows.Forms.DialogResult.OK Then
            _strSelectedPath = objNode.FullPath
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            _strSelectedPath = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' VisualStyleState applies to the whole application, so the state found when this dialog was
    ''' created is put back when it closes.
    ''' </summary>
    Private Sub frmSelFolder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Application.VisualStyleState = _enPrevVisualStyleState
    End Sub
    Private Sub tvwFolders_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFolders.AfterLabelEdit
        Dim strDirOld As String
        Dim strDirNew As String
        Dim strNew As String
        ' At this point the node still shows its old name; e.Label holds the typed name, or
        ' Nothing when the edit was abandoned.
        strNew = e.Node.Text
        If e.Label Is Nothing Then Exit Sub
        If e.Label = strNew Then Exit Sub
        If e.Label = String.Empty Then
            MessageBox.Show(_strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True
            Exit Sub
        End If
        ' Parent is never Nothing here, because BeforeLabelEdit admits only nodes tagged by
        ' btnNewFolder_Click, which always adds them under the selected node.
        strDirOld = e.Node.Parent.FullPath + IO.Path.DirectorySeparatorChar
        strDirNew = strDirOld
        ' The names are swapped: strDirNew is the current path and strDirOld the target, so for
        ' example C:\Data\New Folder is renamed to C:\Data\Reports.
        strDirNew = strDirNew + strNew
        strDirOld = strDirOld + e.Label
        Try
            FileSystem.Rename(strDirNew, strDirOld)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True
        End Try
    End Sub
    Private Sub tvwFolders_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeExpand
        Call GestDirAndFiles.AddFolder(Me.tvwFolders, e.Node, Me.Text, True)
    End Sub
    Private Sub tvwFolders_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFolders.BeforeLabelEdit
        ' Only folders made by the New Folder button carry this tag, so existing folders cannot be
        ' renamed.
        If e.Node.Tag Is Nothing OrElse e.Node.Tag.ToString <> "Added" Then
            e.CancelEdit = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Selecting a node loads bridator subfolders and opens it, so a click does the work of the expand
    ''' arrow.
    ''' </summary>
    Private Sub tvwFolders_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeSelect
        ' Expand raises BeforeExpand on a collapsed node, so AddFolder can run twice for one click
        ' and has to cope with a node that is already filled.
        Call GestDirAndFiles.AddFolder(Me.tvwFolders, e.Node, Me.Text, True)
        e.Node.Expand()
    End Sub
    Private Sub btnNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFolder.Click
        Dim objNode As TreeNode = Me.tvwFolders.SelectedNode
        If objNode Is Nothing Then Exit Sub
        Dim strDir As String = objNode.FullPath
        If System.IO.Directory.Exists(strDir) = False Then 'Il drive selezionato non esiste
            Exit Sub
        End If
        strDir = strDir + IO.Path.DirectorySeparatorChar
        Dim strTemp As String = String.Empty
        Dim boolFind As Boolean = False
        Dim intIdx As Integer
        ' Tries "New Folder", then "New Folder (1)", "New Folder (2)" and so on; if the first two
        ' already exist, the third is created.
        For intIdx = 0 To Int32.MaxValue
            strTemp = _strNewFolder
            If intIdx > 0 Then strTemp = strTemp + " (" + intIdx.ToString + ")"
            If IO.Directory.Exists(strDir + strTemp) Then
                Continue For
            Else
                boolFind = True
                Exit For
            End If
        Next intIdx
        If Not boolFind Then Exit Sub
        Try
            IO.Directory.CreateDirectory(strDir + strTemp)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The node is added only after the directory exists on disk; the tag allows renaming, and
        ' BeginEdit starts the rename that AfterLabelEdit carries out.
        Dim objNew As TreeNode = objNode.Nodes.Add(strTemp)
        Call GestSystem.AddImageToNodeDriveOrFolder(objNew)
        objNew.Tag = "Added"
        Me.tvwFolders.SelectedNode = objNew
        objNew.BeginEdit()
    End Sub
End Class
