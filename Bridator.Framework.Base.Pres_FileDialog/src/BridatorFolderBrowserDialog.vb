''' <summary>
''' Gives callers a single folder-picker API whose members all forward to either the standard
''' FolderBrowserDialog or the frmSelFolder form. Which one is used is decided once, in the
''' constructor, and kept in _bolCustom. Only the chosen dialog is created, so the other field stays
''' Nothing, and every member tests _bolCustom before touching a dialog. The parameterless
''' constructor reads both the choice and the starting drive from the stored database settings,
''' while the second constructor takes them from the caller. The usual order is to configure the
''' properties, call ShowDialog, read SelectedPath, and then Dispose.
''' </summary>
Public Class BridatorFolderBrowserDialog
    Implements IDisposable

    ''' <summary>
    ''' Set only by the constructors. It selects which of the two dialog fields is live for the
    ''' whole life of the object.
    ''' </summary>
    Private _bolCustom As Boolean
    Private _objDlg As System.Windows.Forms.FolderBrowserDialog
    Private _objDlgCustom As frmSelFolder

    Public Sub New()
        Dim objConfig As Serv_DefBase.DbConfig
        objConfig = Serv_DefBase.DbConfig.ReadDbSetting()
        ' DbUnico selects the custom form. DriveDati then becomes that form's drive. The standard
        ' dialog does not use DriveDati.
        _bolCustom = objConfig.DbUnico

        If _bolCustom Then
            Application.EnableVisualStyles()
            ' Visual styles are switched off for the whole application before the custom form is
            ' built, the same as in the other constructor.
            Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled

            _objDlgCustom = New frmSelFolder(objConfig.DriveDati)
        Else
            _objDlg = New System.Windows.Forms.FolderBrowserDialog
        End If
    End Sub

    Public Sub New(ByVal bolCustom As Boolean, ByVal strDriveArc As String)
        ' strDriveArc is used only when bolCustom is True. With False it is ignored and the
        ' standard dialog is created.
        _bolCustom = bolCustom

        If _bolCustom Then
            Application.EnableVisualStyles()
            Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled

            ' The custom form receives the caller's drive, where the parameterless constructor
            ' passes DriveDati from the settings.
            _objDlgCustom = New frmSelFolder(strDriveArc)
        Else
            _objDlg = New System.Windows.Forms.FolderBrowserDialog
        End If

    End Sub

    Public Property Description() As String
        Get
            If _bolCustom Then
                Return _objDlgCustom.Description
            Else
                Return _objDlg.Description
            End If
        End Get
        Set(ByVal value As String)
            If _bolCustom Then
                _objDlgCustom.Description = value
            Else
                _objDlg.Description = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Disposes only the dialog in use and clears bridator field. After this, any member call,
    ''' including a second Dispose, hits Nothing.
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

    Public Sub Reset()
        If _bolCustom Then
            ' Forwards to the custom form's own Reset. That form decides which of its properties
            ' go back to their defaults.
            _objDlgCustom.Reset()
        Else
            _objDlg.Reset()
        End If
    End Sub

    Public Property RootFolder() As System.Environment.SpecialFolder
        Get
            If _bolCustom Then
                Return _objDlgCustom.RootFolder
            Else
                Return _objDlg.RootFolder
            End If
        End Get
        Set(ByVal value As System.Environment.SpecialFolder)
            If _bolCustom Then
                _objDlgCustom.RootFolder = value
            Else
                _objDlg.RootFolder = value
            End If
        End Set
    End Property

    Public Property SelectedPath() As String
        Get
            ' Read this after ShowDialog returns, from the same wrapper, so that it comes from the
            ' dialog the user actually saw.
            If _bolCustom Then
                Return _objDlgCustom.SelectedPath
            Else
                Return _objDlg.SelectedPath
            End If
        End Get
        Set(ByVal value As String)
            If _bolCustom Then
                _objDlgCustom.SelectedPath = value
            Else
                _objDlg.SelectedPath = value
            End If

        End Set
    End Property

    Public Function ShowDialog() As System.Windows.Forms.DialogResult
        If _bolCustom Then
            Return _objDlgCustom.ShowDialog()
        Else
            ' The result comes straight from the dialog in use. A caller should check it before
            ' trusting SelectedPath.
            Return _objDlg.ShowDialog()
        End If

    End Function

    Public Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        If _bolCustom Then
            ' The owner is handed to whichever dialog is live, so both kinds of dialog stay modal
            ' to the same window.
            Return _objDlgCustom.ShowDialog(owner)
        Else
            Return _objDlg.ShowDialog(owner)
        End If

    End Function

    Public Property ShowNewFolderButton() As Boolean
        Get
            If _bolCustom Then
                Return _objDlgCustom.ShowNewFolderButton
            Else
                Return _objDlg.ShowNewFolderButton
            End If
        End Get
        Set(ByVal value As Boolean)
            If _bolCustom Then
                _objDlgCustom.ShowNewFolderButton = value
            Else
                _objDlg.ShowNewFolderButton = value
            End If
        End Set
    End Property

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
End Class
