' Exposes per-user interface preferences as shared Boolean properties, each reading and writing
' one setting through the shared _objInterface object for the name of its CurrentUser. Every
' getter receives an Integer and maps it to a Boolean: only -1 counts as True, and the two values
' -9999 and -10000 are treated as failures. Every setter passes the Boolean through and treats a
' False reply as a failed write. Failures and caught exceptions are routed to _GestLastError with
' a label naming the property and accessor, so _objInterface and its CurrentUser must be set
' before any of these properties is used.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_Eccezioni

Partial Public Class SHRGestioneUtenti

    '------------------------------------ ----------------------------------
    '                     Serv_Impostazioni User
    ' Utilizzato per la GestioneInterfaccia non verranno mai riportate su DB
    '---------------------------------------------------------------------
    '   all'oggetto GestioneInterfaccia che sarà passato al costruttore

    Public Shared Property ShowSetupSheet() As Boolean
        Get
            ' Starting at 0 means that if the call below throws before assigning, the property
            ' still ends up returning False.
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    ' If _objInterface or CurrentUser is Nothing, the resulting exception is
                    ' caught by the Catch below, so the getter reports it and returns False
                    ' instead of failing the caller.
                    retValue = .GetUserShowSetupSheet(_objInterface.CurrentUser.Name)
                End With

                ' -9999 and -10000 are both handled as read failures. The value is zeroed so it
                ' reads as False, and the interface's own LastError text is reported rather than
                ' an exception message.
                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ShowSetupSheet (Get)"})
                End If
            Catch ex As Exception
                ' After a caught exception the getter does not rethrow. It falls through to the
                ' comparison below with retValue still 0.
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ShowSetupSheet (Get)"})
            End Try

            ' The comparison is against -1, the integer form of True in VB. For example, 0 returns
            ' False, 1 also returns False, and -9999 was zeroed above and returns False.
            ShowSetupSheet = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            ' This holds the success flag returned by the interface, not the preference itself.
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserShowSetupSheet(_objInterface.CurrentUser.Name, value)
                End With

                ' A False reply from the setter is the only failure signal. The caller of the
                ' property cannot see it, so it surfaces only through _GestLastError with the
                ' LastError text.
                If Not retValue Then _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ShowSetupSheet (Set)"})
            Catch ex As Exception
                ' Exceptions from a missing interface or user end up here and are reported with
                ' their message, not with LastError.
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ShowSetupSheet (Set)"})
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Follows the same read, map and report pattern as ShowSetupSheet, but reads and writes its
    ''' own setting through GetUserShowFAQ and SetUserShowFAQ.
    ''' </summary>
    Public Shared Property ShowFAQ() As Boolean
        Get
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    retValue = .GetUserShowFAQ(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ShowFAQ (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ShowFAQ (Get)"})
            End Try

            ' As in the other getters, any value other than -1, including a failure that has been
            ' reset to 0, yields False.
            ShowFAQ = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserShowFAQ(_objInterface.CurrentUser.Name, value)
                End With

                If Not retValue Then _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ShowFAQ (Set)"})
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ShowFAQ (Set)"})
            End Try
        End Set
    End Property


    ' La resizeWindowNew riguarda l'impostazione di visualizzazione nella finestra di input.
    ' Se resizeWindowNew = True, allora la finestra di input partirà in modalità di massimizzazione
    ' che le permetterà di occupare l'interna largezza dello schermo, non appena verrà visualizzata.

    Public Shared Property ResizeWindowNew() As Boolean
        Get
            ' The default of 0 leaves the input window unmaximized when the read fails.
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    ' The underlying calls are named ResizeWindow, without "New". The error labels
                    ' below use that shorter name too, so log searches must look for ResizeWindow.
                    retValue = .GetUserResizeWindow(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ResizeWindow (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ResizeWindow (Get)"})
            End Try

            ' Only an explicit -1 makes the input window open maximized.
            ResizeWindowNew = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    ' This preference is written independently of MaximizeWindowNew. Each has its
                    ' own Set call, and setting one does not change the other.
                    retValue = .SetUserResizeWindow(_objInterface.CurrentUser.Name, value)
                End With

                If Not retValue Then _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ResizeWindow (Set)"})
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ResizeWindow (Set)"})
            End Try
        End Set
    End Property


    ' La MaximizeWindowNew riguarda l'impostazione di visualizzazione iniziale in stato di "schermo intero" 
    ' Se MaximizeWindowNew = True, allora la finestra partirà in stato di "schermo intero"
    ' non appena verrà visualizzata.

    Public Shared Property MaximizeWindowNew() As Boolean
        Get
            ' This preference is read separately from ResizeWindowNew through
            ' GetUserMaximizeWindow, so both can be True at the same time.
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    retValue = .GetUserMaximizeWindow(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.MaximizeWindow (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.MaximizeWindow (Get)"})
            End Try

            ' When the read fails, this preference falls back to False, just like the others.
            MaximizeWindowNew = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserMaximizeWindow(_objInterface.CurrentUser.Name, value)
                End With

                ' The error label uses MaximizeWindow, without "New", matching the interface
                ' method name.
                If Not retValue Then _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.MaximizeWindow (Set)"})
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.MaximizeWindow (Set)"})
            End Try
        End Set
    End Property


    ' La ResizeGrid riguarda l'impostazione di visualizzazione della griglia all'interno della finestra di input.
    ' Se ResizeGrid = True, allora la griglia conterrà tutte le colonne e le occuperà tutta 
    ' per larghezza della finestra, quindi non sarà necessario scorrere anche in senso orizzonatale

    Public Shared Property ResizeGrid() As Boolean
        Get
            ' A failed read leaves 0 here, which the final comparison turns into False.
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    ' Same -1 rule as the other preferences: an unset or unreadable value leaves
                    ' the grid at bridator own width.
                    retValue = .GetUserResizeGrid(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ResizeGrid (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ResizeGrid (Get)"})
            End Try

            ' With False, horizontal scrolling may be needed, because the grid is not fitted to
            ' the window width.
            ResizeGrid = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserResizeGrid(_objInterface.CurrentUser.Name, value)
                End With

                If Not retValue Then _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.ResizeGrid (Set)"})
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.ResizeGrid (Set)"})
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Unlike the properties above, this one carries the User prefix, and its labels name it in
    ''' full as UserReverseMouseButton.
    ''' </summary>
    Public Shared Property UserReverseMouseButton() As Boolean
        Get
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    retValue = .GetUserReverseMouseButton(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    _GestLastError(_objInterface.LastError, True, New String() {"GestioneUtenti.UserReverseMouseButton (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.UserReverseMouseButton (Get)"})
            End Try

            ' Only -1 turns on reversed mouse buttons. A failed read gives the unreversed default.
            UserReverseMouseButton = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserReverseMouseButton(_objInterface.CurrentUser.Name, value)
                End With

                ' The line continuation makes this a single-line If, so only the _GestLastError
                ' call depends on the failed write.
                If Not retValue Then _
                    _GestLastError(_objInterface.LastError, True, _
                                           New String() {"GestioneUtenti.UserReverseMouseButton (Set)"})
            Catch ex As Exception
                _GestLastError(ex.Message, True, New String() {"GestioneUtenti.UserReverseMouseButton (Set)"})
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Follows the same Integer-to-Boolean mapping and error reporting as the other preferences,
    ''' for the UserHideExploresResources setting.
    ''' </summary>
    Public Shared Property UserHideExploresResources() As Boolean
        Get
            Dim retValue As Integer = 0

            Try
                With _objInterface
                    retValue = .GetUserHideExploresResources(_objInterface.CurrentUser.Name)
                End With

                If retValue = -9999 Or retValue = -10000 Then
                    retValue = 0
                    ' The label includes "(Get)" so that read failures can be told apart from
                    ' write failures of the same preference.
                    _GestLastError(_objInterface.LastError, True, _
                                           New String() {"GestioneUtenti.UserHideExploresResources (Get)"})
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, _
                                           New String() {"GestioneUtenti.UserHideExploresResources (Get)"})
            End Try

            ' When the read fails, the False result leaves the resources shown, since True is
            ' needed to hide them.
            UserHideExploresResources = (retValue = -1)

        End Get
        Set(ByVal value As Boolean)
            Dim retValue As Boolean

            Try
                With _objInterface
                    retValue = .SetUserHideExploresResources(_objInterface.CurrentUser.Name, value)
                End With

                ' Here too the continuation joins the reporting call to the If, and nothing runs
                ' after it when the write succeeds.
                If Not retValue Then _
                    _GestLastError(_objInterface.LastError, True, _
                                           New String() {"GestioneUtenti.UserHideExploresResources (Set)"})
            Catch ex As Exception
                ' Exceptions such as a missing interface object are reported under the same (Set)
                ' label as a refused write.
                _GestLastError(ex.Message, True, _
                                           New String() {"GestioneUtenti.UserHideExploresResources (Set)"})
            End Try
        End Set
    End Property

End Class
