' Presents one save-file API over whichever dialog the constructor picked. The parameterless
' constructor uses DbConfig.DbUnico, and the other constructor uses the caller's flag. Each member
' tests _bolCustom and forwards to the single dialog that exists, while the unused field stays
' Nothing. Compared with the open wrapper, it adds CreatePrompt and OverwritePrompt and leaves out
' Multiselect, the read-only options and the SafeFileName members. Callers construct it, set
' options, call ShowDialog, read FileName or call OpenFile, and then call Dispose once.
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleRenderer
Imports System.Windows.Forms.VisualStyles

''' <summary>
''' Save-file counterpart of BridatorOpenFileDialog. It wraps either SaveFileDialog or the custom
''' frmSelFile browser in save mode, and the choice is made once at construction.
''' </summary>
Public Class BridatorSaveFileDialog
    Implements IDisposable

#Region "Variabili private"
    ''' <summary>
    ''' Chosen once in a constructor and never changed. It selects the forwarding target in every
    ''' member below.
    ''' </summary>
    Private _bolCustom As Boolean
    ''' <summary>
    ''' Created only when _bolCustom is False. This wrapper owns it and releases it in Dispose.
    ''' </summary>
    Private _objDlg As SaveFileDialog
    ''' <summary>
    ''' Created only when _bolCustom is True. This wrapper owns it and releases it in Dispose.
    ''' </summary>
    Private _objDlgCustom As frmSelFile
#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Reads the database settings. DbUnico picks the dialog, and DriveDati becomes the drive
    ''' argument of the custom dialog.
    ''' </summary>
    Public Sub New()

        Dim objDb As DbConfig = DbConfig.ReadDbSetting

        _bolCustom = objDb.DbUnico

        If _bolCustom Then

            ' This is application-wide: from here on, visual styles are off for every window of
            ' the process, not only for this dialog.
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.VisualStyleState = VisualStyleState.NoneEnabled
            _objDlgCustom = New frmSelFile(objDb.DriveDati, frmSelFile.enDialogType.Save)
            ' These are the values a new SaveFileDialog starts with. A name that doesn't exist yet
            ' is accepted, its folder must exist, there is no prompt before a file is created, and
            ' there is a prompt before an existing one is replaced.
            _objDlgCustom.AddExtension = True
            _objDlgCustom.AutoUpgradeEnabled = True
            _objDlgCustom.CheckFileExists = False
            _objDlgCustom.CheckPathExists = True
            _objDlgCustom.CreatePrompt = False
            _objDlgCustom.DereferenceLinks = True
            _objDlgCustom.Multiselect = False
            _objDlgCustom.OverwritePrompt = True
            _objDlgCustom.RestoreDirectory = False
            _objDlgCustom.SupportMultiDottedExtensions = False
            _objDlgCustom.ValidateNames = True


        Else

            ' The standard dialog keeps the defaults SaveFileDialog starts with, which equal the
            ' values given to the custom dialog above.
            _objDlg = New SaveFileDialog

        End If

    End Sub

    ''' <summary>
    ''' Skips the database settings and lets the caller choose the dialog and the drive for
    ''' frmSelFile. None of the save defaults above are applied to the custom dialog here.
    ''' strDriveArc is not used when bolCustom is False.
    ''' </summary>
    Public Sub New(ByVal bolCustom As Boolean, ByVal strDriveArc As String)

        _bolCustom = bolCustom

        If _bolCustom Then

            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.VisualStyleState = VisualStyleState.NoneEnabled
            _objDlgCustom = New frmSelFile(strDriveArc, frmSelFile.enDialogType.Save)

        Else

            _objDlg = New SaveFileDialog

        End If

    End Sub

#End Region

#Region "Interfaccia IDisposable"

    ''' <summary>
    ''' Disposes only the active dialog and clears its field. Call it once: afterwards any member
    ''' call, Dispose included, would throw NullReferenceException.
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

#Region "Proprietà/Metodi pubblici ereditati di SaveFileDialog"

    ''' <summary>
    ''' When True, DefaultExt is added to a name typed without an extension; for example, DefaultExt
    ''' "csv" turns data into data.csv on the standard dialog.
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

    ''' <summary>
    ''' Stays False for saving. Setting it to True would make the dialog accept only files that
    ''' already exist, which blocks saving under a new name.
    ''' </summary>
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

    ''' <summary>
    ''' When True, the standard dialog asks the user before a file that doesn't exist yet is chosen.
    ''' </summary>
    Public Property CreatePrompt() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.CreatePrompt

            Else

                Return _objDlg.CreatePrompt

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.CreatePrompt = value

            Else

                _objDlg.CreatePrompt = value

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
    ''' target path, so check the DialogResult first.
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
    ''' Holds description and pattern pairs separated by |, such as "CSV|*.csv|All files|*.*". The
    ''' standard dialog rejects an odd number of parts with ArgumentException.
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
    ''' This index is one-based, so with the filter above, 1 selects CSV and 2 selects All files.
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

    ''' <summary>
    ''' On the standard dialog, this creates the chosen file, or truncates it if it already exists,
    ''' and opens it for reading and writing. The caller must close the returned stream.
    ''' </summary>
    Public Function OpenFile() As IO.Stream

        If _bolCustom Then

            Return _objDlgCustom.OpenFile

        Else

            Return _objDlg.OpenFile

        End If

    End Function

    ''' <summary>
    ''' When True, the user must confirm before an existing file is chosen. Without that prompt, a
    ''' later OpenFile would truncate the file without asking.
    ''' </summary>
    Public Property OverwritePrompt() As Boolean

        Get

            If _bolCustom Then

                Return _objDlgCustom.OverwritePrompt

            Else

                Return _objDlg.OverwritePrompt

            End If

        End Get

        Set(ByVal value As Boolean)

            If _bolCustom Then

                _objDlgCustom.OverwritePrompt = value

            Else

                _objDlg.OverwritePrompt = value

            End If

        End Set

    End Property

    ''' <summary>
    ''' On the standard dialog, every option goes back to bridator library default, including
    ''' OverwritePrompt.
    ''' </summary>
    Public Sub Reset()

        If _bolCustom Then

            _objDlgCustom.Reset()

        Else

            _objDlg.Reset()

        End If

    End Sub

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
    ''' The dialog is modal, so this call blocks until it is closed. Use FileName only when the
    ''' result is OK.
    ''' </summary>
    Public Function ShowDialog() As DialogResult

        If _bolCustom Then

            Return _objDlgCustom.ShowDialog

        Else

            Return _objDlg.ShowDialog

        End If

    End Function

    ''' <summary>
    ''' Works like the overload above, with owner as the parent window so the dialog stays above it.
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
    ''' The wrapper never reads this value; it is kept on the active dialog for the caller.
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
