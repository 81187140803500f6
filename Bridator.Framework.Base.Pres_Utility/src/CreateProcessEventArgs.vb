''' <summary>Classe di gestione argomenti dell'evento di creazione di un processo</summary>
<Serializable()>
Public Class CreateProcessEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Both fields stay Nothing when the parameterless constructor is used.
    ''' </summary>
    Private _aobjArgs As Object() = Nothing
    Private _frmForm As System.Windows.Forms.Form

    ''' <summary>Costruttore di default</summary>
    Public Sub New()

    End Sub

    ''' <summary>Costruttore parametrico</summary>
    ''' <param name="aobjArgs">Il parametro passato</param>
    ''' <param name="frmForm">Riferimento al Form che chianma la creazione del Form Generico</param>
    Public Sub New(ByVal aobjArgs As Object(), ByVal frmForm As System.Windows.Forms.Form)
        ' The array is stored by reference. Later changes to bridator elements by the caller or a
        ' handler are visible through Args.
        _aobjArgs = aobjArgs
        _frmForm = frmForm
    End Sub

    ''' <summary>Adatta il parametro passato</summary>
    ''' <value>Il parametro passato</value>
    ''' <returns>Il parametro passato</returns>
    Public Property Args() As Object()
        Get
            Return _aobjArgs
        End Get
        Set(ByVal Value As Object())
            _aobjArgs = Value
        End Set
    End Property


    ''' <summary>Adatta il Form che chiama l'evento di creazione di un processo</summary>      
    ''' <value>Il Form che chiama l'evento di creazione di un processo</value>
    ''' <returns>Il Form che chiama l'evento di creazione di un processo</returns>
    Public Property Form() As System.Windows.Forms.Form
        Get
            Return _frmForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            ' A handler can replace the calling form here, and the replacement is what the
            ' raising code reads back.
            _frmForm = Value
        End Set
    End Property


End Class
