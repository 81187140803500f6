' Gives callers one open-file dialog API backed by either a standard OpenFileDialog or the custom
' frmSelFile browser in open mode. The choice is stored in _bolCustom at construction and never
' changes afterwards. The parameterless constructor takes it from DbConfig.DbUnico, and the other
' constructor takes it from the caller. Every property and method tests _bolCustom and forwards to
' the one dialog that was created, so only one of the two dialog fields is set while the object
' lives. Callers construct it, set options, call ShowDialog, read FileName or FileNames or call
' OpenFile, and then call Dispose once.
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleRenderer
Imports System.Windows.Forms.VisualStyles

Public Class BridatorOpenFileDialog
    Implements IDisposable


#Region "Variabili private"
    ''' <summary>
    ''' Fixed at construction. It decides, for every member, which of the two fields below is used.
    ''' Nothing switches it later, so the other field stays Nothing for the whole life of the
    ''' object.
    ''' </summary>
    Private _bolCustom As Boolean
    ''' <summary>
    ''' Created only when _bolCustom is False. This wrapper owns it and releases it in Dispose.
    ''' </summary>
    Private _objDlg As OpenFileDialog
    ''' <summary>
    ''' Created only when _bolCustom is True. This wrapper owns it and releases it in Dispose.
    ''' </summary>
    Private _objDlgCustom As frmSelFile
#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Reads the database settings once. DbUnico picks the dialog, and DriveDati from the same
    ''' settings becomes the drive argument of the custom dialog.
    ''' </summary>
    Public Sub New()

        Dim objDb As DbConfig = DbConfig.ReadDbSetting

        _bolCustom = objDb.DbUnico

        If _bolCustom Then

            ' VisualStyleState is an application-wide setting. Choosing the custom dialog
            ' therefore turns visual styles off for every window of the process from here on, not
            ' only for this dialog, because the NoneEnabled state set next overrides
            ' EnableVisualStyles.
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.VisualStyleState = VisualStyleState.NoneEnabled
            _objDlgCustom = New frmSelFile(objDb.DriveDati, frmSelFile.enDialogType.Open)
            ' Defaults for opening: the chosen file and bridator folder must already exist, and
            ' only one file can be picked. Shortcuts resolve to their target, and the
            ' read-only box is hidden and unchecked.
            _objDlgCustom.AddExtension = True
            _objDlgCustom.AutoUpgradeEnabled = True
            _objDlgCustom.CheckFileExists = True
            _objDlgCustom.CheckPathExists = True
            _objDlgCustom.DereferenceLinks = True
            _objDlgCustom.Multiselect = False
            _objDlgCustom.ReadOnlyChecked = False
            _objDlgCustom.RestoreDirectory = False
            _objDlgCustom.ShowReadOnly = False
            _objDlgCustom.SupportMultiDottedExtensions = False
            _objDlgCustom.ValidateNames = True

        Else

            ' No options are set here, so the standard dialog keeps the defaults OpenFileDialog
            ' starts with. Those defaults equal the values given to the custom dialog above, so
            ' both branches begin alike.
            _objDlg = New OpenFileDialog

        End If

    End Sub

    ''' <summary>
    ''' Lets the caller pick the dialog kind and the drive for frmSelFile without reading the
    ''' database settings. Unlike the parameterless constructor, it sets none of the open defaults
    ''' on the custom dialog, so that dialog keeps whatever frmSelFile starts with. strDriveArc is
    ''' not used when bolCustom is False.
    ''' </summary>
    Public Sub New(ByVal bolCustom As Boolean, ByVal strDriveArc As String)

        _bolCustom = bolCustom

        If _bolCustom Then

            System.Windows.Forms.Application.EnableVisualStyles()
            ' This is the same process-wide visual-style switch as in the parameterless
            ' constructor.
            System.Windows.Forms.Application.VisualStyleState = VisualStyleState.NoneEnabled
            _objDlgCustom = New frmSelFile(strDriveArc, frmSelFile.enDialogType.Open)

        Else

            _objDlg = New OpenFileDialog

        End If

    End Sub

#End Region

#Region "Interfaccia IDisposable"

    ''' <summary>
    ''' Disposes only the dialog that was created and sets its field to Nothing. Call it once and
    ''' use nothing afterwards: with the field cleared, any later member call, Dispose included,
    ''' would throw NullReferenceException.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose

        If _bolCustom Then
            _objDlgCustom.Dispose()
            _objDlgCustom = Nothing
        Else
            _objDlg.Dispose()
            _objDlg = Nothing

        End If

    End Sub

#End Region


#Region "Proprietà/Metodi pubblici ereditati di OpenFileDialog"

    ''' <summary>
    ''' When True, DefaultExt is appended to a typed name that has no extension. For example, with
    ''' DefaultExt "txt", typing report gives report.txt on the standard dialog.
    ''' </summary>
    Public Property AddExtension() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.AddExtension

            Else

                Return _objDlg.AddExtension

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.AddExtension = value

            Else

                _objDlg.AddExtension = value

            End If

        End Set

    End Property

    Public Property AutoUpgradeEnabled() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.AutoUpgradeEnabled

            Else

                Return _objDlg.AutoUpgradeEnabled

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.AutoUpgradeEnabled = value

            Else

                _objDlg.AutoUpgradeEnabled = value

            End If

        End Set

    End Property

    Public Property CheckFileExists() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.CheckFileExists

            Else

                Return _objDlg.CheckFileExists

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.CheckFileExists = value

            Else

                _objDlg.CheckFileExists = value

            End If

        End Set

    End Property

    Public Property CheckPathExists() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.CheckPathExists

            Else

                Return _objDlg.CheckPathExists

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.CheckPathExists = value

            Else

                _objDlg.CheckPathExists = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' Only the reference is read-only. Callers add entries to the returned collection before
    ''' ShowDialog instead of assigning a new collection.
    ''' </summary>
    Public ReadOnly Property CustomPlaces() As FileDialogCustomPlacesCollection

        Get

            If _bolCustom Then

                Return _objDlgCustom.CustomPlaces

            Else

                Return _objDlg.CustomPlaces

            End If

        End Get

    End Property

    Public Property DefaultExt() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.DefaultExt

            Else

                Return _objDlg.DefaultExt

            End If

        End Get

        Set(ByVal value As String)

            If _bolCustom Then

                _objDlgCustom.DefaultExt = value

            Else

                _objDlg.DefaultExt = value

            End If

        End Set

    End Property

    Public Property DereferenceLinks() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.DereferenceLinks

            Else

                Return _objDlg.DereferenceLinks

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.DereferenceLinks = value

            Else

                _objDlg.DereferenceLinks = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' Set it before ShowDialog to suggest a name. After ShowDialog returns OK, it holds the full
    ''' path of the chosen file, so check the DialogResult before reading it.
    ''' </summary>
    Public Property FileName() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.FileName

            Else

                Return _objDlg.FileName

            End If

        End Get

        Set(ByVal value As String)

            If _bolCustom Then

                _objDlgCustom.FileName = value

            Else

                _objDlg.FileName = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' While Multiselect is False this holds at most one path. To get several paths, set
    ''' Multiselect to True before ShowDialog.
    ''' </summary>
    Public ReadOnly Property FileNames() As String()

        Get

            If _bolCustom Then

                Return _objDlgCustom.FileNames

            Else

                Return _objDlg.FileNames

            End If

        End Get

    End Property

    ''' <summary>
    ''' Holds description and pattern pairs separated by |, such as "Text files|*.txt|All
    ''' files|*.*". The standard dialog rejects a string with an odd number of parts with
    ''' ArgumentException.
    ''' </summary>
    Public Property Filter() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.Filter

            Else

                Return _objDlg.Filter

            End If

        End Get

        Set(ByVal value As String)

            If _bolCustom Then

                _objDlgCustom.Filter = value

            Else

                _objDlg.Filter = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' This index is one-based over the Filter pairs. With the filter above, 1 selects Text files
    ''' and 2 selects All files.
    ''' </summary>
    Public Property FilterIndex() As Integer

        Get

            If _bolCustom Then

                Return _objDlgCustom.FilterIndex

            Else

                Return _objDlg.FilterIndex

            End If

        End Get

        Set(ByVal value As Integer)

            If _bolCustom Then

                _objDlgCustom.FilterIndex = value

            Else

                _objDlg.FilterIndex = value

            End If

        End Set

    End Property

    Public Property InitialDirectory() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.InitialDirectory

            Else

                Return _objDlg.InitialDirectory

            End If

        End Get

        Set(ByVal value As String)

            If _bolCustom Then

                _objDlgCustom.InitialDirectory = value

            Else

                _objDlg.InitialDirectory = value

            End If

        End Set

    End Property

    Public Property Multiselect() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.Multiselect

            Else

                Return _objDlg.Multiselect

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.Multiselect = value

            Else

                _objDlg.Multiselect = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' The caller owns the returned stream and must close it. On the standard dialog, the chosen
    ''' file is opened read-only.
    ''' </summary>
    Public Function OpenFile() As IO.Stream

        If _bolCustom Then

            Return _objDlgCustom.OpenFile

        Else

            Return _objDlg.OpenFile

        End If

    End Function

    Public Property ReadOnlyChecked() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.ReadOnlyChecked

            Else

                Return _objDlg.ReadOnlyChecked

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.ReadOnlyChecked = value

            Else

                _objDlg.ReadOnlyChecked = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' On the standard dialog, every option goes back to bridator library default, including any
    ''' values set through this wrapper.
    ''' </summary>
    Public Sub Reset()

        If _bolCustom Then

            _objDlgCustom.Reset()

        Else

            _objDlg.Reset()

        End If

    End Sub

    ''' <summary>
    ''' When True, the standard dialog puts the current directory of the process back after it
    ''' closes. The parameterless constructor leaves it False, so browsing can change the current
    ''' directory of the process.
    ''' </summary>
    Public Property RestoreDirectory() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.RestoreDirectory

            Else

                Return _objDlg.RestoreDirectory

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.RestoreDirectory = value

            Else

                _objDlg.RestoreDirectory = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' Returns FileName without its folder; for example, C:\Data\a.txt gives a.txt.
    ''' </summary>
    Public ReadOnly Property SafeFileName() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.SafeFileName

            Else

                Return _objDlg.SafeFileName

            End If

        End Get

    End Property

    Public ReadOnly Property SafeFileNames() As String()

        Get

            If _bolCustom Then

                Return _objDlgCustom.SafeFileNames

            Else

                Return _objDlg.SafeFileNames

            End If

        End Get

    End Property

    ''' <summary>
    ''' The dialog is modal, so this call blocks until the user closes it. Read the results only
    ''' when it returns OK.
    ''' </summary>
    Public Function ShowDialog() As DialogResult

        If _bolCustom Then

            Return _objDlgCustom.ShowDialog

        Else

            Return _objDlg.ShowDialog

        End If

    End Function

    ''' <summary>
    ''' Works like the overload above, except that owner becomes the parent window and the dialog
    ''' stays above it.
    ''' </summary>
    Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult

        If _bolCustom Then

            Return _objDlgCustom.ShowDialog(owner)

        Else

            Return _objDlg.ShowDialog(owner)

        End If

    End Function

    Public Property ShowHelp() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.ShowHelp

            Else

                Return _objDlg.ShowHelp

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.ShowHelp = value

            Else

                _objDlg.ShowHelp = value

            End If

        End Set

    End Property

    Public Property ShowReadOnly() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.ShowReadOnly

            Else

                Return _objDlg.ShowReadOnly

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.ShowReadOnly = value

            Else

                _objDlg.ShowReadOnly = value

            End If

        End Set

    End Property

    Public Property SupportMultiDottedExtensions() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.SupportMultiDottedExtensions

            Else

                Return _objDlg.SupportMultiDottedExtensions

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.SupportMultiDottedExtensions = value

            Else

                _objDlg.SupportMultiDottedExtensions = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' The wrapper never reads this value. It is kept on the active dialog for the caller's own
    ''' use.
    ''' </summary>
    Public Property Tag() As Object

        Get

            If _bolCustom Then

                Return _objDlgCustom.Tag

            Else

                Return _objDlg.Tag

            End If

        End Get

        Set(ByVal value As Object)

            If _bolCustom Then

                _objDlgCustom.Tag = value

            Else

                _objDlg.Tag = value

            End If

        End Set

    End Property

    Public Property Title() As String

        Get

            If _bolCustom Then

                Return _objDlgCustom.Title

            Else

                Return _objDlg.Title

            End If

        End Get

        Set(ByVal value As String)

            If _bolCustom Then

                _objDlgCustom.Title = value

            Else

                _objDlg.Title = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' When True, the standard dialog refuses file names that contain invalid characters.
    ''' </summary>
    Public Property ValidateNames() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.ValidateNames

            Else

                Return _objDlg.ValidateNames

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.ValidateNames = value

            Else

                _objDlg.ValidateNames = value

            End If

        End Set

    End Property

#End Region

End Class
