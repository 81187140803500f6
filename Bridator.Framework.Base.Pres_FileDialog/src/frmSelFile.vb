' Provides a modal Windows Forms dialog for picking one or more files to open, or a file name to
' save, under a given drive, with a property set modelled on the framework's FileDialog. The
' constructor stores the drive and the mode, resets every option through Reset and sets the texts
' for the OS language. The caller then sets properties and shows the form, and Load turns those
' properties into the filter combo, the folder tree and the startup selection. Browsing runs
' through tree and list events, which refill the file list with the pattern chosen in the combo.
' When the form closes after OK, FormClosing splits the typed names, validates them, asks for
' confirmation, resolves extensions and links, and stores the results that FileName, FileNames and
' OpenFile read.
Imports System.IO
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Results are valid only after the form closes with OK, because FormClosing computes them and not
''' the OK button itself.
''' </summary>
Public Class frmSelFile
    Inherits System.Windows.Forms.Form

    ' Public Enum ---
    Public Enum enDialogType
        Open
        Save
    End Enum

#Region "Class private"
    ' Private class ComboFilter ----

    Private Class ComboFilter
        Public Property Value As String
        Public Property Description As String
    End Class
#End Region


    ' Private members ----
    Private _astrFileNames() As String
    Private _bolAddExtension As Boolean
    Private _bolAutoUpgradeEnabled As Boolean
    Private _bolCheckFileExists As Boolean
    Private _bolCheckPathExists As Boolean
    Private _bolCreatePrompt As Boolean
    Private _bolDereferenceLinks As Boolean
    Private _bolMultiselect As Boolean
    Private _bolOverwritePrompt As Boolean
    Private _bolReadOnlyChecked As Boolean
    Private _bolRestoreDirectory As Boolean
    Private _bolShowHelp As Boolean
    Private _bolShowReadOnly As Boolean
    Private _bolSupportMultiDottedExtensions As Boolean
    Private _bolValidateNames As Boolean
    Private _colCustomPlaces As System.Windows.Forms.FileDialogCustomPlacesCollection
    Private _enType As enDialogType
    Private _strDefaultExt As String
    ''' <summary>
    ''' Root drive of the folder tree, given at construction. It is also the base for relative
    ''' startup folders in _GestStartupFileAndPath.
    ''' </summary>
    Private _strDrive As String
    Private _strFileName As String
    Private _strFilter As String
    Private _strInitialDirectory As String
    ''' <summary>
    ''' Shown when a folder rename leaves an empty name.
    ''' </summary>
    Private _strMsg As String
    ''' <summary>
    ''' Message templates in which String.Format replaces {0} with the file name or path before
    ''' display. The constructor fills them according to the OS language.
    ''' </summary>
    Private _strMsgCheckFile As String
    Private _strMsgCheckPath As String
    Private _strMsgCreate As String
    Private _strMsgInvalid As String
    Private _strMsgOverwrite As String
    ''' <summary>
    ''' Base name for folders made by tlbNewFolder; a numbered suffix is added when the name is
    ''' taken.
    ''' </summary>
    Private _strNewFolder As String
    ''' <summary>
    ''' Zero-based position shared by the combo entries and by the extension list that
    ''' _CheckExtension builds. The combo's change handler updates it on every selection change.
    ''' </summary>
    Private _intFilterIndex As Integer
    Private _strSORT_INDICATOR_UP_KEY As String = "@UP@"
    Private _strSORT_INDICATOR_DOWN_KEY As String = "@DOWN@"

#Region "Construction and Deconstruction"
    Public Sub New(ByVal strDrive As String, ByVal enType As enDialogType)

        ' This switches visual styles on for the whole application, not just this form; FormClosed
        ' switches them back to NoneEnabled.
        Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled

        ' Controls that set no font of their own inherit this system message-box font.
        Me.Font = System.Drawing.SystemFonts.MessageBoxFont

        InitializeComponent()

        Me.MaximizeBox = False
        Me.MinimizeBox = False

        '--- Create instance
        _colCustomPlaces = New FileDialogCustomPlacesCollection

        ' segue inizializzazione del componente.
        _strDrive = strDrive
        ' Both fields must be set before Reset runs: Reset clears _colCustomPlaces and picks Title
        ' and CheckFileExists from _enType.
        _enType = enType

        ' Reset All ----
        Reset()

        '-- Add explorer theme
        GestSystem.ApplyExplorerTheme(Me.tvwFolders.Handle)
        GestSystem.ApplyExplorerTheme(Me.lvwExplorer.Handle)


        '---- Load Interface according to APP language
        If GestSystem.IsItalianOS() Then
            Me.btnCancel.Text = "Annulla"
            If enType = enDialogType.Open Then
                Me.btnOK.Text = "Apri"
            Else
                Me.btnOK.Text = "Salva"
            End If
            Me.lblFileName.Text = "Nome file:"
            Me.lblSaveType.Text = "Salva come:"
            Me.chkOpenReadOnly.Text = "Apri in sola lettura"

            Me._strMsgCheckFile = "{0}" & Environment.NewLine & "File non trovato." & Environment.NewLine & "Controllare il nome del file e riprovare."

            Me._strMsgCheckPath = "{0}" & Environment.NewLine & "Il percorso non esiste." & Environment.NewLine & "Controllare il percorso e riprovare."

            Me._strMsgCreate = "Il file {0} non esiste." & Environment.NewLine & "Si desidera crearlo?"

            Me._strMsgOverwrite = "{0} è già esistente." & Environment.NewLine & "Si desidera sostituirlo?"

            Me._strMsgInvalid = "{0}" & Environment.NewLine & "Il nome del file non è valido."

            Me._strNewFolder = "Nuova Cartella"

            Me._strMsg = "Il nome della directory non può essere vuoto"

            Me.tlbDropDown.Text = "Vista"
            Me.tsiDetail.Text = "Dettagli"
            Me.tsiLarge.Text = "Icone grandi"
            Me.tsiList.Text = "Lista"
            Me.tsiSmall.Text = "Icone piccole"
            Me.tsiTiles.Text = "Riquadri"

        Else
            Me.btnCancel.Text = "Cancel"
            If enType = enDialogType.Open Then
                Me.btnOK.Text = "Open"
            Else
                Me.btnOK.Text = "Save"
            End If
            Me.lblFileName.Text = "File name:"
            Me.lblSaveType.Text = "Save as type:"
            Me.chkOpenReadOnly.Text = "Open as read-only"

            Me._strMsgCheckFile = "{0}" & Environment.NewLine & "File not found." & Environment.NewLine & "Check the file name and try again."

            Me._strMsgCheckPath = "{0}" & Environment.NewLine & "Path does not exist." & Environment.NewLine & "Check the path and try again."

            Me._strMsgCreate = "File {0} does not exists." & Environment.NewLine & "Do you want to create it?"

            Me._strMsgOverwrite = "{0} already exists." & Environment.NewLine & "Do you want to replace it?"

            Me._strMsgInvalid = "{0}" & Environment.NewLine & "The file name is not valid."

            Me._strNewFolder = "New Folder"

            Me._strMsg = "Directory name can't be empty"

            Me.tlbDropDown.Text = "View"
            Me.tsiDetail.Text = "Detail"
            Me.tsiLarge.Text = "Large icons"
            Me.tsiList.Text = "List"
            Me.tsiSmall.Text = "Small icons"
            Me.tsiTiles.Text = "Tiles"

        End If


        ' Configure ListView
        Me._ConfigureListView()

        ' Save mode moves the extension combo into the file-name column, on the OK button's row,
        ' and shows the new-folder button; Open mode keeps the designer layout.
        If (Me._enType = enDialogType.Save) Then
            Me.lblSaveType.Visible = True
            Me.cmbExtension.Left = Me.txtFileName.Left
            Me.cmbExtension.Width = Me.txtFileName.Width
            Me.cmbExtension.Top = Me.btnOK.Top + 2
            Me.cmbExtension.Anchor = (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) Or System.Windows.Forms.AnchorStyles.Bottom
            Me.tlbNewFolder.Visible = True
            Me.tlbNewFolder.Text = Me._strNewFolder
        Else
            Me.lblSaveType.Visible = False
            Me.tlbNewFolder.Visible = False
        End If

        ' Default result, so closing by the title bar or Escape reports Cancel unless btnOK sets
        ' OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel


        ' A bare drive such as "C:" is tested as "C:\", because without the separator the path
        ' means that drive's current directory. A missing drive only shows a message; construction
        ' goes on.
        Dim strDriveVerify As String = Me._strDrive
        If Not strDriveVerify.EndsWith(Path.DirectorySeparatorChar) Then
            strDriveVerify &= Path.DirectorySeparatorChar
        End If

        If Not Directory.Exists(strDriveVerify) Then
            MessageBox.Show("Il drive " & Me._strDrive & " non esiste", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

        End If

    End Sub ' New


#End Region

    ' Public properties ----

#Region "Public properties"

    ''' <summary>
    ''' These properties only store values. Filter, FilterIndex, Multiselect, ShowReadOnly,
    ''' ReadOnlyChecked, FileName and InitialDirectory are read in Load, so they must be set before
    ''' the form is shown to change what it displays.
    ''' </summary>
    Public Property AddExtension() As Boolean
        Get
            Return Me._bolAddExtension
        End Get
        Set(ByVal value As Boolean)
            Me._bolAddExtension = value
        End Set
    End Property
    Public Property AutoUpgradeEnabled() As Boolean
        Get
            Return Me._bolAutoUpgradeEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._bolAutoUpgradeEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Reset makes this True for Open and False for Save. When True, FormClosing rejects a missing
    ''' file, and _CheckExtension tries the filter extensions on disk.
    ''' </summary>
    Public Property CheckFileExists() As Boolean
        Get
            Return Me._bolCheckFileExists
        End Get
        Set(ByVal value As Boolean)
            Me._bolCheckFileExists = value
        End Set
    End Property
    ''' <summary>
    ''' When True, FormClosing rejects a name whose folder does not exist.
    ''' </summary>
    Public Property CheckPathExists() As Boolean
        Get
            Return Me._bolCheckPathExists
        End Get
        Set(ByVal value As Boolean)
            Me._bolCheckPathExists = value
        End Set
    End Property
    ''' <summary>
    ''' Save mode only: asks the user before accepting a file that does not exist yet.
    ''' </summary>
    Public Property CreatePrompt() As Boolean
        Get
            Return Me._bolCreatePrompt
        End Get
        Set(ByVal value As Boolean)
            Me._bolCreatePrompt = value
        End Set
    End Property
    ''' <summary>
    ''' Created once in the constructor and emptied by Reset.
    ''' </summary>
    Public ReadOnly Property CustomPlaces As System.Windows.Forms.FileDialogCustomPlacesCollection
        Get
            Return Me._colCustomPlaces
        End Get
    End Property
    ''' <summary>
    ''' Fallback extension for _CheckExtension, with or without a leading dot.
    ''' </summary>
    Public Property DefaultExt() As String
        Get
            Return Me._strDefaultExt
        End Get
        Set(ByVal value As String)
            Me._strDefaultExt = value
        End Set
    End Property
    ''' <summary>
    ''' Passed to GestLink for every chosen path in FormClosing.
    ''' </summary>
    Public Property DereferenceLinks() As Boolean
        Get
            Return Me._bolDereferenceLinks
        End Get
        Set(ByVal value As Boolean)
            Me._bolDereferenceLinks = value
        End Set
    End Property
    ''' <summary>
    ''' Setting a value also replaces FileNames with a one-element array and fills the name box. At
    ''' Load, a value that contains a directory separator is split into a startup folder and a name
    ''' to highlight.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return Me._strFileName
        End Get
        Set(ByVal value As String)
            Me._strFileName = value
            Me._astrFileNames = New String(0) {}
            Me._astrFileNames(0) = value

            Me.txtFileName.Text = value

        End Set
    End Property
    ''' <summary>
    ''' Returns the stored array itself, not a copy; it is Nothing after Reset until set.
    ''' </summary>
    Public ReadOnly Property FileNames() As String()
        Get
            Return Me._astrFileNames
        End Get
    End Property

    ''' <summary>
    ''' Holds alternating description and pattern parts, e.g. "Text files|*.txt|All files|*.*". It
    ''' is read at Load to fill the combo and at closing to derive extensions.
    ''' </summary>
    Public Property Filter As String
        Get
            Return Me._strFilter
        End Get
        Set(ByVal value As String)
            Me._strFilter = value

        End Set
    End Property


    ''' <summary>
    ''' Zero-based position in the filter pairs. Load selects that combo entry only when the index
    ''' is in range.
    ''' </summary>
    Public Property FilterIndex As Integer
        Get
            Return Me._intFilterIndex
        End Get
        Set(value As Integer)
            Me._intFilterIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Used at Load to pick the starting folder. A FileName with a drive-qualified folder overrides
    ''' it.
    ''' </summary>
    Public Property InitialDirectory() As String
        Get
            Return Me._strInitialDirectory
        End Get
        Set(ByVal value As String)
            Me._strInitialDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Applies in Open mode only; Load forces single selection in Save mode.
    ''' </summary>
    Public Property Multiselect() As Boolean
        Get
            Return Me._bolMultiselect
        End Get
        Set(ByVal value As Boolean)
            Me._bolMultiselect = value
        End Set
    End Property
    ''' <summary>
    ''' Opens the first chosen path. Read-only access applies only when ShowReadOnly is set and the
    ''' box is checked, and then a missing file gives Nothing. Otherwise the file opens ReadWrite
    ''' with OpenOrCreate, which creates an empty file if it is missing. FileStream errors reach the
    ''' caller, and the caller owns and must dispose the stream.
    ''' </summary>
    Public Function OpenFile() As System.IO.Stream

        ' If "no files", return empty ----
        If Me._strFileName = String.Empty Then
            Return Nothing
        End If

        Dim bolReadOnly As Boolean = (Me._bolShowReadOnly AndAlso Me.chkOpenReadOnly.Checked)
        Dim enFileAccess As System.IO.FileAccess = IO.FileAccess.ReadWrite
        Dim enFileMode As System.IO.FileMode = IO.FileMode.OpenOrCreate
        If bolReadOnly Then
            If Not System.IO.File.Exists(Me._strFileName) Then
                Return Nothing
            End If

            enFileAccess = System.IO.FileAccess.Read
            enFileMode = System.IO.FileMode.Open
        End If

        Return New System.IO.FileStream(Me._strFileName, enFileMode, enFileAccess)

    End Function
    ''' <summary>
    ''' Save mode only: asks before replacing an existing file.
    ''' </summary>
    Public Property OverwritePrompt() As Boolean
        Get
            Return Me._bolOverwritePrompt
        End Get
        Set(ByVal value As Boolean)
            Me._bolOverwritePrompt = value
        End Set
    End Property
    ''' <summary>
    ''' Sets the box's state at Load. OpenFile reads the box itself, not this field.
    ''' </summary>
    Public Property ReadOnlyChecked() As Boolean
        Get
            Return Me._bolReadOnlyChecked
        End Get
        Set(ByVal value As Boolean)
            Me._bolReadOnlyChecked = value
        End Set
    End Property

    ''' <summary>
    ''' Restores fields and Title to their defaults, with the mode-dependent ones following the mode
    ''' given at construction. Controls such as the name box keep their current text.
    ''' </summary>
    Public Sub Reset()

        '--- Set all members variables as default
        If Me._enType = enDialogType.Open Then
            Me._bolCheckFileExists = True
            If GestSystem.IsItalianOS() Then
                Me.Title = "Apri"
            Else
                Me.Title = "Open"
            End If
        Else
            Me._bolCheckFileExists = False
            If GestSystem.IsItalianOS() Then
                Me.Title = "Salva"
            Else
                Me.Title = "Save As"
            End If
        End If
        Me._bolAddExtension = False
        Me._bolAutoUpgradeEnabled = False
        Me._bolCheckPathExists = True
        Me._colCustomPlaces.Clear()
        Me._strDefaultExt = String.Empty
        Me._bolDereferenceLinks = True
        Me._strFileName = String.Empty
        Me._astrFileNames = Nothing
        Me._strFileName = String.Empty
        ' A FilterIndex of -1 means none is chosen, and the combo keeps bridator own first entry.
        Me._intFilterIndex = -1
        Me._strInitialDirectory = String.Empty
        Me._bolRestoreDirectory = False
        Me._bolShowHelp = True
        Me._bolSupportMultiDottedExtensions = False
        Me._bolValidateNames = True

        Me._bolMultiselect = False
        Me._bolReadOnlyChecked = False
        Me._bolShowReadOnly = False
        Me._bolCreatePrompt = False
        Me._bolOverwritePrompt = False

    End Sub
    ''' <summary>
    ''' When False, an OK close changes the process's current directory to the chosen file's folder.
    ''' </summary>
    Public Property RestoreDirectory() As Boolean
        Get
            Return Me._bolRestoreDirectory
        End Get
        Set(ByVal value As Boolean)
            Me._bolRestoreDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Empty in Save mode; otherwise the name part of FileName, e.g. "C:\docs\a.txt" gives "a.txt".
    ''' </summary>
    Public ReadOnly Property SafeFileName() As String
        Get

            If Me._enType = enDialogType.Save Then
                Return String.Empty
            End If

            Return System.IO.Path.GetFileName(Me._strFileName)

        End Get
    End Property
    ''' <summary>
    ''' Builds a new array on each call, holding the name part of every entry of FileNames; Nothing
    ''' in Save mode or before any names exist.
    ''' </summary>
    Public ReadOnly Property SafeFileNames() As String()
        Get
            If Me._enType = enDialogType.Save Then
                Return Nothing
            End If

            If Me._astrFileNames Is Nothing Then
                Return Nothing
            End If

            Dim aSafeFiles(0 To Me._astrFileNames.Length - 1) As String
            For i As Integer = 0 To Me._astrFileNames.Length - 1
                aSafeFiles(i) = System.IO.Path.GetFileName(Me._astrFileNames(i))
            Next
            Return aSafeFiles

        End Get
    End Property
    Public Property ShowHelp() As Boolean
        Get
            Return Me._bolShowHelp
        End Get
        Set(ByVal value As Boolean)
            Me._bolShowHelp = value
        End Set
    End Property
    ''' <summary>
    ''' Shows the read-only box in Open mode, and is also required for OpenFile to open read-only.
    ''' </summary>
    Public Property ShowReadOnly() As Boolean
        Get
            Return Me._bolShowReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me._bolShowReadOnly = value
        End Set
    End Property
    ''' <summary>
    ''' When True, _GetExtension takes everything from the first dot, so "a.tar.gz" counts as
    ''' ".tar.gz" rather than ".gz".
    ''' </summary>
    Public Property SupportMultiDottedExtensions() As Boolean
        Get
            Return Me._bolSupportMultiDottedExtensions
        End Get
        Set(ByVal value As Boolean)
            Me._bolSupportMultiDottedExtensions = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to the form caption, which is also the caption of every message box and is passed to
    ''' the tree and list helpers.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    ''' <summary>
    ''' When False, _ValidateName accepts any name without checking its characters.
    ''' </summary>
    Public Property ValidateNames() As Boolean
        Get
            Return Me._bolValidateNames
        End Get
        Set(ByVal value As Boolean)
            Me._bolValidateNames = value
        End Set
    End Property

#End Region

#Region "Event Handler"
    ''' <summary>
    ''' The combo must be filled before any tree node can be selected, because BeforeSelect and the
    ''' combo handler call _GetSearchPattern, which reads the combo's DataSource list.
    ''' </summary>
    Private Sub frmSelFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '---- Add filter combo ----
        Me._GestComboFilter()

        '-- Add node first
        GestDirAndFiles.AddFirstNode(Me.tvwFolders, Me._strDrive, Me.Text, (Me._enType = enDialogType.Open))

        ' Open mode applies the caller's multi-select and read-only settings; Save mode forces
        ' single selection and hides the box.
        If (Me._enType = enDialogType.Open) Then

            Me.lvwExplorer.MultiSelect = Me._bolMultiselect

            Me.chkOpenReadOnly.Visible = Me._bolShowReadOnly

            Me.chkOpenReadOnly.Checked = Me._bolReadOnlyChecked

        Else
            Me.lvwExplorer.MultiSelect = False
            Me.chkOpenReadOnly.Visible = False
            Me.chkOpenReadOnly.Checked = False
        End If

        '---- Startup file and path ----
        Me._GestStartupFileAndPath()

    End Sub

    ''' <summary>
    ''' Any close other than OK, or with no folder selected or an empty name, ends as Cancel with no
    ''' further checks. After OK, a failed check sets e.Cancel so the dialog stays open for
    ''' correction.
    ''' </summary>
    Private Sub frmSelFile_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        Dim nodeSelected As System.Windows.Forms.TreeNode = Me.tvwFolders.SelectedNode

        If nodeSelected Is Nothing OrElse Me.txtFileName.Text = String.Empty Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        ElseIf Me.DialogResult = Windows.Forms.DialogResult.OK Then

        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' The folder path ends in a separator so names can be appended directly, e.g. "C:\docs"
        ' and "a.txt" give "C:\docs\a.txt".
        Dim strPath As String = nodeSelected.FullPath
        If Not strPath.EndsWith(Path.DirectorySeparatorChar) Then
            strPath &= Path.DirectorySeparatorChar
        End If
        ' A quoted list from a multi-selection, such as "a.txt" "b.txt" with each name in quotes,
        ' becomes separate names.
        Dim astrFiles() As String = Me._SplitNames(Me.txtFileName.Text)

        If astrFiles Is Nothing OrElse astrFiles.Length = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' A name that already has a folder part, e.g. "D:\x\a.txt", is used as typed; a bare name
        ' is joined to the selected folder. Only the first name goes through validation and the
        ' prompts below.
        Dim strCustomPath As String
        If Path.GetDirectoryName(astrFiles(0)) <> String.Empty Then
            strCustomPath = astrFiles(0)
        Else
            strCustomPath = strPath & astrFiles(0)
        End If
        ' Name validation runs first, so a bad name gets its own message before the existence
        ' checks. The result goes back to Cancel, so a later non-OK close still reports Cancel.
        If Not Me._ValidateName(strCustomPath) OrElse Not Me._CheckMsgExists(strCustomPath) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            e.Cancel = True
            Exit Sub
        End If
        ' Save-mode confirmation to overwrite or create; answering No keeps the dialog open.
        If Not Me._CheckMsgFile(strCustomPath) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            e.Cancel = True
            Exit Sub
        End If

        '--- Process array
        Dim os As New WshShell()
        ' Each name gets the same folder rule, then an extension from _CheckExtension, then
        ' GestLink with DereferenceLinks. The WshShell is disposed in Finally even when a copy
        ' throws.
        Try
            Me._astrFileNames = New String(0 To astrFiles.Length - 1) {}
            For i As Integer = 0 To astrFiles.Length - 1
                Dim strItemPath As String = If(Path.GetDirectoryName(astrFiles(i)) <> String.Empty, astrFiles(i), strPath & astrFiles(i))
                Me._astrFileNames(i) = os.GestLink(Me._CheckExtension(strItemPath), Me._bolDereferenceLinks)
                ' In Open mode, a path beginning with \\TSCLIENT, compared in upper case, is
                ' copied with overwrite into the helper's upload folder, and the local copy
                ' replaces it in FileNames. A failed copy is rethrown wrapped, leaving the array
                ' partly filled.
                If Me._enType = enDialogType.Open AndAlso Me._astrFileNames(i).ToUpper.StartsWith("\\TSCLIENT") Then
                    Dim destFile As String
                    Try
                        destFile = Path.Combine(TsPlusUtility.GetUploadUserPath, Path.GetFileName(Me._astrFileNames(i)))
                        File.Copy(Me._astrFileNames(i), destFile, True)
                    Catch ex As Exception
                        Throw New Exception("FileCopyError ", ex)
                    End Try
                    Me._astrFileNames(i) = destFile
                End If
            Next
            ' FileName becomes the first resolved path.
            Me._strFileName = Me._astrFileNames(0)
        Finally
            os.Dispose()
            os = Nothing
        End Try

        '--- Restore Dir ----
        If Not Me._bolRestoreDirectory Then
            ' When RestoreDirectory is False, the current directory follows the chosen file; a
            ' failure here, for example with an empty folder part, is ignored.
            Try
                ChDir(Path.GetDirectoryName(Me._strFileName))
            Catch ex As Exception
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Undoes the application-wide visual style setting made in the constructor.
    ''' </summary>
    Private Sub frmSelFile_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        System.Windows.Forms.Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
    End Sub
    ''' <summary>
    ''' Cancel is set explicitly, so FormClosing takes its early exit.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Only sets the result and starts closing; FormClosing decides whether the close goes through.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Children are loaded just before a node opens. The wait cursor is shown only in Open mode and
    ''' when not in HTML5 mode.
    ''' </summary>
    Private Sub tvwFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeExpand
        '-- Set Cursor ---
        If Me._enType = enDialogType.Open AndAlso Not TsPlusUtility.IsHtml5Mode Then
            Me.Cursor = Cursors.WaitCursor
        End If

        '-- Add folder for expanding ----
        GestDirAndFiles.AddFolderExt(Me.tvwFolders, e.Node, Me.Text, True, Me._enType = enDialogType.Open)

        '-- Set Cursor ---
        If Me._enType = enDialogType.Open AndAlso Not TsPlusUtility.IsHtml5Mode Then
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Selecting a folder loads its children, refills the list with the files that match the
    ''' combo's pattern, and expands the node; this is how the list follows the tree.
    ''' </summary>
    Private Sub tvwFolders_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeSelect
        '-- Set Cursor ---
        If Me._enType = enDialogType.Open AndAlso Not TsPlusUtility.IsHtml5Mode Then
            Me.Cursor = Cursors.WaitCursor
        End If

        '-- Add folder for expanding ----
        GestDirAndFiles.AddFolderExt(Me.tvwFolders, e.Node, Me.Text, True, Me._enType = enDialogType.Open)

        '-- Add files for listview (extension first)
        GestDirAndFiles.AddFilesExt(Me.lvwExplorer, e.Node.FullPath, Me._GetSearchPattern, Me.Text, Me._enType = enDialogType.Open)

        '-- Add expanding node
        e.Node.Expand()

        '-- Set Cursor ---
        If Me._enType = enDialogType.Open AndAlso Not TsPlusUtility.IsHtml5Mode Then
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Stores the index so _CheckExtension uses the matching extension. The list is refreshed only
    ''' when a folder is selected.
    ''' </summary>
    Private Sub cmbExtension_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExtension.SelectedValueChanged

        '-- Set filter Combo ----
        Me._intFilterIndex = Me.cmbExtension.SelectedIndex

        '-- Add files for listview (extension first)
        If Me.tvwFolders.SelectedNode Is Nothing Then
            Exit Sub
        End If
        GestDirAndFiles.AddFilesExt(Me.lvwExplorer, Me.tvwFolders.SelectedNode.FullPath, Me._GetSearchPattern, Me.Text, Me._enType = enDialogType.Open)

    End Sub

    ''' <summary>
    ''' Clicking the column already sorted flips its order; another column starts ascending. The
    ''' cast relies on the comparer installed by _ConfigureListView.
    ''' </summary>
    Private Sub lvwExplorer_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwExplorer.ColumnClick

        Dim oComparer As ListViewItemComparer = Me.lvwExplorer.ListViewItemSorter

        '-- Determine whether the column is sorting the same.
        If e.Column = oComparer.SortColumn Then
            '--- Reverse direction
            If oComparer.Order = System.Windows.Forms.SortOrder.Ascending Then
                oComparer.Order = System.Windows.Forms.SortOrder.Descending
            Else
                oComparer.Order = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            '--- Set column and order
            oComparer.SortColumn = e.Column
            oComparer.Order = System.Windows.Forms.SortOrder.Ascending
        End If

        '-- Set image for sorted column ---
        GestSystem.SetSortIcon(Me.lvwExplorer, oComparer.SortColumn, oComparer.Order)

        ' Call the sort method to manually sort.
        Me.lvwExplorer.Sort()


    End Sub


    ''' <summary>
    ''' An empty selection keeps the text, so a typed name survives a click on a blank area. Several
    ''' items become quoted names joined by single spaces, e.g. "a.txt" "b.txt", the form
    ''' _SplitNames parses.
    ''' </summary>
    Private Sub lvwExplorer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExplorer.SelectedIndexChanged

        If Me.lvwExplorer.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        '---- Set text for file name ------
        Me.txtFileName.Text = String.Empty
        If Me.lvwExplorer.SelectedItems.Count = 1 Then

            Me.txtFileName.Text = CType(Me.lvwExplorer.SelectedItems(0), ListViewItemExplorer).ItemName
        Else
            Dim strSpaces As String = String.Empty
            Dim item As ListViewItemExplorer
            For Each item In Me.lvwExplorer.SelectedItems
                Me.txtFileName.Text = Me.txtFileName.Text & strSpaces & """" & item.ItemName & """"
                strSpaces = " "
            Next
        End If


    End Sub

    ''' <summary>
    ''' Clicking the view already checked does nothing. Otherwise the view switches and only the
    ''' clicked item stays checked among its siblings; Details also resizes the columns.
    ''' </summary>
    Private Sub tlbDropDown_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbDropDown.DropDownItemClicked

        If CType(e.ClickedItem, ToolStripMenuItem).Checked Then
            Exit Sub
        End If

        If e.ClickedItem Is Me.tsiDetail Then
            Me.lvwExplorer.View = System.Windows.Forms.View.Details
            GestDirAndFiles.ResizeListViewColumn(Me.lvwExplorer)
        ElseIf e.ClickedItem Is Me.tsiLarge Then
            Me.lvwExplorer.View = System.Windows.Forms.View.LargeIcon
        ElseIf e.ClickedItem Is Me.tsiList Then
            Me.lvwExplorer.View = System.Windows.Forms.View.List
        ElseIf e.ClickedItem Is Me.tsiSmall Then
            Me.lvwExplorer.View = System.Windows.Forms.View.SmallIcon
        ElseIf e.ClickedItem Is Me.tsiTiles Then
            Me.lvwExplorer.View = System.Windows.Forms.View.Tile
        End If

        Dim menuCurrent As ToolStripMenuItem
        For Each menuCurrent In CType(e.ClickedItem.OwnerItem, ToolStripDropDownItem).DropDownItems
            menuCurrent.Checked = (menuCurrent Is e.ClickedItem)
        Next

    End Sub

    ''' <summary>
    ''' Needs a selected folder that exists on disk. The names tried are "New Folder", then "New
    ''' Folder (1)", "New Folder (2)" and so on, and the first free one is created.
    ''' </summary>
    Private Sub tlbNewFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbNewFolder.Click

        Dim nodeSelected As TreeNode = Me.tvwFolders.SelectedNode
        If nodeSelected Is Nothing Then
            Exit Sub
        End If

        Dim strPath As String = nodeSelected.FullPath
        If Not Directory.Exists(strPath) Then
            Exit Sub
        End If
        strPath &= Path.DirectorySeparatorChar

        '---- Create a name not already present ---
        Dim strFolder As String = String.Empty
        Dim bolCreate As Boolean = False
        Dim i As Integer = 0
        Do While i <= Int32.MaxValue
            strFolder = Me._strNewFolder
            If i > 0 Then
                strFolder &= " (" & i.ToString & ")"
            End If
            If Directory.Exists(strPath & strFolder) Then
                i += 1
                Continue Do
            End If
            bolCreate = True
            Exit Do
        Loop
        If Not bolCreate Then
            Exit Sub
        End If

        '---- Create the folder
        Try
            Directory.CreateDirectory(strPath & strFolder)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        '--- Add node and set ready for text editing
        Dim nodeFolder = nodeSelected.Nodes.Add(strFolder)
        GestSystem.AddImageToNodeDriveOrFolder(nodeFolder)
        ' The "Added" tag is what lets BeforeLabelEdit allow editing this node.
        nodeFolder.Tag = "Added"
        ' Selecting the new node runs BeforeSelect, which lists bridator (empty) contents before
        ' editing starts.
        Me.tvwFolders.SelectedNode = nodeFolder
        nodeFolder.BeginEdit()

    End Sub

    ''' <summary>
    ''' Here e.Node.Text still holds the old name and e.Label the new one; a Nothing label means the
    ''' edit was cancelled. On a failed Rename the label reverts.
    ''' </summary>
    Private Sub tvwFolders_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFolders.AfterLabelEdit

        Dim strBase As String = e.Node.Text


        '-- No Change of label or canceled --------------------
        If e.Label Is Nothing OrElse e.Label = strBase Then
            Exit Sub
        End If

        '---- Not Change for empty ---------------------------
        If e.Label = String.Empty Then
            MessageBox.Show(Me._strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True
            Exit Sub
        End If

        '---- Change name of folder
        Dim strFullPathNew As String = e.Node.Parent.FullPath & Path.DirectorySeparatorChar
        Dim strFullPathOld As String = strFullPathNew
        strFullPathOld &= strBase
        strFullPathNew &= e.Label
        Try
            Rename(strFullPathOld, strFullPathNew)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True

        End Try

    End Sub


    ''' <summary>
    ''' Only nodes created by tlbNewFolder carry the "Added" tag; editing is refused for every other
    ''' node.
    ''' </summary>
    Private Sub tvwFolders_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwFolders.BeforeLabelEdit

        If e.Node.Tag Is Nothing OrElse e.Node.Tag.ToString <> "Added" Then

            e.CancelEdit = True
        Else

        End If


    End Sub
#End Region


    ' Private Function to determinate file String[] ----

#Region "Private functions"

    ''' <summary>
    ''' Returns Nothing for blank or whitespace-only text, otherwise at least one name.
    ''' </summary>
    Private Function _SplitNames(ByVal strFileName As String) As String()

        strFileName = strFileName.Trim()
        If strFileName = String.Empty Then
            Return Nothing
        End If

        Dim lstNames As New List(Of String)
        Dim bolStringFind As Boolean = False
        Dim bolSplit As Boolean = True

        Dim startIndex As Integer = -1
        Do While True
            ' Each pass finds an opening quote after the previous closing quote, then its closing
            ' partner. An opening quote with no partner ends the loop and its text is dropped: for
            ' "a" "b with the last quote unclosed, the result is {"a"}.
            startIndex = strFileName.IndexOf(""""c, startIndex + 1)
            If startIndex = -1 Then
                Exit Do
            End If

            Dim endIndex As Integer = strFileName.IndexOf(""""c, startIndex + 1)
            If endIndex = -1 Then
                Exit Do
            End If

            Dim strName As String = strFileName.Substring(startIndex + 1, endIndex - startIndex - 1)
            lstNames.Add(strName)
            bolStringFind = True
            startIndex = endIndex
        Loop

        ' With no complete quoted pair, the whole trimmed text, with any stray quotes removed,
        ' becomes one name, e.g. my file.txt gives {"my file.txt"}.
        If Not bolStringFind Then
            lstNames.Add(strFileName.Replace("""", String.Empty))
        End If

        Return lstNames.ToArray

    End Function

    ''' <summary>
    ''' Always passes in Open mode. For an existing file the prompt shows only the file name; for a
    ''' missing one it shows the full path. No returns False.
    ''' </summary>
    Private Function _CheckMsgFile(ByVal strFileName As String) As Boolean

        If Me._enType <> enDialogType.Save Then
            Return True
        End If

        Dim strMsg As String = String.Empty
        If System.IO.File.Exists(strFileName) Then
            If Me._bolOverwritePrompt Then
                strMsg = String.Format(Me._strMsgOverwrite, System.IO.Path.GetFileName(strFileName))
            End If
        Else
            If Me._bolCreatePrompt Then
                strMsg = String.Format(Me._strMsgCreate, strFileName)
            End If

        End If

        If strMsg = String.Empty Then
            Return True
        End If

        If MessageBox.Show(strMsg, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the folder before the file, so at most one message appears. Each check runs only when
    ''' its flag is set, and the function returns False after showing a message.
    ''' </summary>
    Private Function _CheckMsgExists(ByVal strFileName As String) As Boolean

        Dim strMsg As String = String.Empty

        If strMsg = String.Empty AndAlso Me._bolCheckPathExists AndAlso Not IO.Directory.Exists(System.IO.Path.GetDirectoryName(strFileName)) Then
            strMsg = String.Format(Me._strMsgCheckPath, strFileName)
        End If

        If strMsg = String.Empty AndAlso Me._bolCheckFileExists AndAlso Not System.IO.File.Exists(strFileName) Then
            strMsg = String.Format(Me._strMsgCheckFile, System.IO.Path.GetFileName(strFileName))
        End If

        If strMsg = String.Empty Then
            Return True
        End If

        MessageBox.Show(strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Return False

    End Function

    ''' <summary>
    ''' Derives the starting folder and the name to highlight. Example: drive "D:", FileName
    ''' "\docs\a.txt" and an empty InitialDirectory give the folder "D:\docs" and the name "a.txt".
    ''' </summary>
    Private Sub _GestStartupFileAndPath()

        Dim strInitialDirectory As String = Me._strInitialDirectory
        Dim strFile As String = Me._strFileName
        Dim strFileNameSelectOnList As String = String.Empty
        Dim strDirectoryFromFile As String = String.Empty
        ' Runs only when FileName contains a separator; a bare name keeps the text the FileName
        ' setter already put in the name box.
        If Not String.IsNullOrEmpty(strFile) AndAlso strFile.IndexOf(System.IO.Path.DirectorySeparatorChar) > -1 Then
            strDirectoryFromFile = System.IO.Path.GetDirectoryName(strFile)
            strFileNameSelectOnList = System.IO.Path.GetFileName(strFile)
        End If
        '-- Add Initial directory ---
        If strDirectoryFromFile <> String.Empty Then
            ' A drive-qualified folder such as "C:\work" replaces InitialDirectory outright.
            If strDirectoryFromFile.IndexOf(System.IO.Path.VolumeSeparatorChar) > -1 Then
                '--- see directory complete with drive
                strInitialDirectory = strDirectoryFromFile
            ElseIf strInitialDirectory = String.Empty Then
                strInitialDirectory = Me._strDrive
                If Not strInitialDirectory.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                    strInitialDirectory &= System.IO.Path.DirectorySeparatorChar
                End If
                If strDirectoryFromFile.StartsWith(System.IO.Path.DirectorySeparatorChar) Then
                    strDirectoryFromFile = strDirectoryFromFile.Substring(1)
                End If
                strInitialDirectory &= strDirectoryFromFile

            Else
                strInitialDirectory &= strDirectoryFromFile
            End If
        End If

        '--- Select path ---
        If strInitialDirectory <> String.Empty Then
            ' Skipped when no folder was derived and InitialDirectory is empty, leaving the tree
            ' at its first node.
            GestDirAndFiles.SelectedPath(Me.tvwFolders, Me._strDrive, strInitialDirectory, Me.Text)
        End If

        '-- Set value to FileName TextBox and search in listview ----
        If strFileNameSelectOnList = String.Empty Then
            Exit Sub
        End If

        '--- Set file name
        Me.txtFileName.Text = strFileNameSelectOnList

        '-- Select if is in list ---

        Dim col As ListViewItemExplorer
        ' Compares, ignoring case, with the items present after the folder selection; selecting
        ' the first match fires SelectedIndexChanged, which rewrites the name box with the item's
        ' name.
        For Each col In Me.lvwExplorer.Items
            If String.Compare(col.ItemName, strFileNameSelectOnList, True) = 0 Then
                col.Selected = True
                Exit For
            End If

        Next

    End Sub
    ''' <summary>
    ''' Keeps an extension that is already typed, and leaves the name alone when AddExtension,
    ''' Filter and DefaultExt are all unset; otherwise it picks an extension from the filter
    ''' patterns or DefaultExt.
    ''' </summary>
    Private Function _CheckExtension(ByVal strFileName As String) As String

        '--- Check if Ext is specified
        If _GetExtension(strFileName) <> String.Empty Then
            Return strFileName
        End If

        '----- If no not add and there filter or default end return
        If Not Me._bolAddExtension And Me._strFilter = String.Empty And Me._strDefaultExt = String.Empty Then
            Return strFileName
        End If

        '--- Create a list of extension
        Dim lstFilterExtension As New List(Of String)
        Dim intCount As Integer = 0

        '--- if filter, find filter item and set value

        If Me._strFilter <> String.Empty Then

            ' Keeps only the pattern halves: the counter is 1 on the first, description, part, so
            ' even counts are patterns. Text from the first dot is kept, e.g. "*.txt" gives
            ' ".txt", and a pattern without a dot is kept whole.
            Dim aFilters() As String = Me._strFilter.Split("|"c)
            For Each strFilter As String In aFilters
                intCount += 1
                If intCount Mod 2 <> 0 Then
                    Continue For
                End If
                Dim iFilter As Integer = strFilter.IndexOf(".")
                If iFilter = -1 Then
                    lstFilterExtension.Add(strFilter)
                Else
                    lstFilterExtension.Add(strFilter.Substring(iFilter))
                End If

            Next

        End If

        ' If no branch below returns, DefaultExt is used at the end; an empty DefaultExt leaves
        ' the name as typed, apart from a trailing dot.
        Dim strFullfilename As String
        ' Tries the extensions in filter order, and the first file that exists wins: "report" with
        ' "*.txt" and report.txt on disk gives "report.txt", while "*.*" tests "report" itself.
        If Me._bolCheckFileExists Then

            '--- si prova ad aprire il file con le estensioni puo probabili nell'ordine in cui sono inseriti
            For Each strExt As String In lstFilterExtension

                strFullfilename = Me._FileNameWithExtension(strFileName, strExt)
                If System.IO.File.Exists(strFullfilename) Then
                    Return strFullfilename
                End If

            Next
            '--- If there a filter return first available
            If Me._strDefaultExt = String.Empty AndAlso lstFilterExtension.Count > 0 Then
                Return Me._FileNameWithExtension(strFileName, lstFilterExtension(0))
            End If

        Else

            '--- Se posizionato filtro , assegnare estensione in base al filtro selezionato
            If lstFilterExtension.Count > 0 AndAlso Me._intFilterIndex <= lstFilterExtension.Count Then
                Return Me._FileNameWithExtension(strFileName, lstFilterExtension(Me._intFilterIndex))
            ElseIf lstFilterExtension.Count > 0 Then
                Return Me._FileNameWithExtension(strFileName, lstFilterExtension(0))
            End If

        End If

        '--- Add extension if exists
        Return Me._FileNameWithExtension(strFileName, Me._strDefaultExt)

    End Function
    ''' <summary>
    ''' Joins a name and an extension with exactly one dot: ("report", "txt") and ("report.",
    ''' ".txt") both give "report.txt". ".*" or an empty extension returns the name without a
    ''' trailing dot.
    ''' </summary>
    Private Function _FileNameWithExtension(ByVal strFileName As String, ByVal strExtension As String) As String
        ' Remove filter for all ----
        If strExtension = ".*" Then
            strExtension = String.Empty
        End If

        If strExtension = String.Empty Then
            If strFileName.EndsWith(".") Then
                strFileName = strFileName.Substring(0, strFileName.Length - 1)
            End If
            Return strFileName
        End If

        If (strFileName.EndsWith(".") AndAlso strExtension.StartsWith(".")) Then
            strExtension = strExtension.Substring(1)
        End If

        If (Not strFileName.EndsWith(".") AndAlso Not strExtension.StartsWith(".")) Then
            strExtension = "." & strExtension
        End If

        Return strFileName & strExtension
    End Function

    ''' <summary>
    ''' Without multi-dot support this is Path.GetExtension, e.g. "a.tar.gz" gives ".gz"; with it,
    ''' the text from the first dot of the name part, ".tar.gz"; no dot gives an empty string.
    ''' </summary>
    Private Function _GetExtension(ByVal strFileName As String) As String

        If Not Me._bolSupportMultiDottedExtensions Then
            Return System.IO.Path.GetExtension(strFileName)
        End If

        strFileName = System.IO.Path.GetFileName(strFileName)
        Dim dotIndex As Integer = strFileName.IndexOf("."c)
        If dotIndex = -1 Then
            Return String.Empty
        Else
            Return strFileName.Substring(dotIndex)
        End If

    End Function
    ''' <summary>
    ''' Splits at the last separator, then tests the name part for invalid file-name characters and
    ''' the folder part for invalid path characters. For example, "C:\docs\a?b.txt" fails on "?" and
    ''' shows _strMsgInvalid.
    ''' </summary>
    Private Function _ValidateName(ByVal strFileName As String) As Boolean

        ' Return true if not force validation
        If Not Me._bolValidateNames Then
            Return True
        End If

        Dim strMsg As String = String.Empty

        ' Divide path from filename
        Dim iPath As Integer = strFileName.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
        Dim strName As String = String.Empty
        Dim strPath As String = String.Empty
        If iPath = -1 Then
            strName = strFileName
        Else
            strName = strFileName.Substring(iPath + 1)
            strPath = strFileName.Substring(0, iPath)
        End If

        ' Returns False without any message, so FormClosing keeps the dialog open silently.
        If strName <> String.Empty AndAlso strName = Me._strFileName AndAlso strName.Contains("*") Then
            Return False
        End If

        '---- check filename
        If strName <> String.Empty AndAlso strName.IndexOfAny(System.IO.Path.GetInvalidFileNameChars) > -1 Then
            strMsg = String.Format(Me._strMsgInvalid, strFileName)

        End If

        If strMsg = String.Empty AndAlso strPath <> String.Empty AndAlso strPath.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 Then
            strMsg = String.Format(Me._strMsgInvalid, strFileName)

        End If

        If strMsg = String.Empty Then
            Return True
        End If

        MessageBox.Show(strMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        Return False

    End Function

    ''' <summary>
    ''' Adds the columns in the order Name, LastModified, TypeDescription, Size; ColumnClick passes
    ''' these positions to the comparer. It runs once, from the constructor.
    ''' </summary>
    Private Sub _ConfigureListView()

        Me.lvwExplorer.View = System.Windows.Forms.View.Details

        '----- Risorse
        Dim bolIT As Boolean = GestSystem.IsItalianOS()
        Dim drColumn As ColumnHeader

        '---- Name column
        Dim strText As String = ""
        If bolIT Then
            strText = "Nome"
        Else
            strText = "Name"
        End If
        drColumn = New ColumnHeader
        drColumn.Name = "Name"
        drColumn.Text = strText
        drColumn.TextAlign = HorizontalAlignment.Left
        Me.lvwExplorer.Columns.Add(drColumn)

        '--- Last modified
        If bolIT Then
            strText = "Data modifica"
        Else
            strText = "Date modified"
        End If
        drColumn = New ColumnHeader
        drColumn.Name = "LastModified"
        drColumn.Text = strText
        drColumn.TextAlign = HorizontalAlignment.Left
        Me.lvwExplorer.Columns.Add(drColumn)

        '--- Item type
        If bolIT Then
            strText = "Tipo"
        Else
            strText = "Item Type"
        End If
        drColumn = New ColumnHeader
        drColumn.Name = "TypeDescription"
        drColumn.Text = strText
        drColumn.TextAlign = HorizontalAlignment.Left
        Me.lvwExplorer.Columns.Add(drColumn)

        '--- Size
        If bolIT Then
            strText = "Dimensione"
        Else
            strText = "Size"
        End If
        drColumn = New ColumnHeader
        drColumn.Name = "Size"
        drColumn.Text = strText
        drColumn.TextAlign = HorizontalAlignment.Right
        Me.lvwExplorer.Columns.Add(drColumn)

        '---- Set sort
        '-- Create a comparer.
        Me.lvwExplorer.ListViewItemSorter = New ListViewItemComparer()

    End Sub

    ''' <summary>
    ''' Builds one entry per description and pattern pair: "Text|*.txt|All|*.*" gives two entries.
    ''' In "A|*.a|B" the trailing "B" is ignored, and a Filter without "|" gives no entries.
    ''' </summary>
    Private Sub _GestComboFilter()

        '----- Create a filter list
        Dim lstCombo As New List(Of ComboFilter)

        If Me._strFilter <> String.Empty Then
            Dim aFilters() As String = Me._strFilter.Split("|"c)
            If aFilters.Length > 1 Then
                Dim countFilter As Integer = aFilters.Length \ 2
                For iFilter As Integer = 0 To countFilter - 1
                    Dim iDescription As Integer = iFilter * 2
                    Dim iValues As Integer = iDescription + 1
                    If iValues > aFilters.Length Then
                        Exit For
                    End If
                    Dim itemCombo As New ComboFilter
                    itemCombo.Description = aFilters(iDescription)
                    itemCombo.Value = aFilters(iValues)
                    lstCombo.Add(itemCombo)
                Next
            End If
        End If
        ' Binding a new list replaces any previous entries. The combo is visible in Save mode even
        ' when empty, and in Open mode only when it has entries.
        Me.cmbExtension.DataSource = lstCombo
        Me.cmbExtension.DisplayMember = "Description"
        Me.cmbExtension.ValueMember = "Value"
        Me.cmbExtension.Visible = Me._enType = enDialogType.Save OrElse lstCombo.Count > 0

        '--- Select if filter index > 0 (set)
        If Me.cmbExtension.Visible AndAlso Me._intFilterIndex > -1 AndAlso Me._intFilterIndex < lstCombo.Count Then
            Me.cmbExtension.SelectedIndex = Me._intFilterIndex
        End If

    End Sub

    ''' <summary>
    ''' Relies on the DataSource list set by _GestComboFilter. When entries exist, it returns the
    ''' selected pattern, such as "*.txt", which AddFilesExt receives.
    ''' </summary>
    Private Function _GetSearchPattern() As String
        ' Return eventual filter selected

        ' If no filter return empty string (disable filter)
        If CType(Me.cmbExtension.DataSource, List(Of ComboFilter)).Count = 0 Then
            Return String.Empty

        Else
            ' return selected Value
            Return Me.cmbExtension.SelectedValue.ToString

        End If

    End Function

#End Region

End Class
