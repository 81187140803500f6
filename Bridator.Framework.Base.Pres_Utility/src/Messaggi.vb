Imports System.Windows.Forms
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Persistenza
Imports Bridator.Framework.Base.Serv_Risorse

'''	<summary>
'''	Classe per la gestione dei MessBox.
'''	</summary>
Public Class Messaggi

    ''' <summary>
    ''' All members are shared, so an instance adds nothing.
    ''' </summary>
    Public Sub New()

    End Sub

#Region "Variabili private"

    ''' <summary>
    ''' One caption serves the whole process. Every overload that takes a message id without bridator
    ''' own caption uses it, so a change affects all later boxes.
    ''' </summary>
    Private Shared _strCaption As String = ""
    Private Shared _objRisorse As New GestioneRisorse

#End Region

#Region "Proprieta' pubbliche"

    '''	<summary>
    '''	Proprietà Caption.
    '''	</summary>
    Public Shared Property Caption() As String
        Get
            Return _strCaption
        End Get
        Set(ByVal value As String)
            _strCaption = value
        End Set
    End Property

#End Region

#Region "Metodi pubblici"

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="strIdMessaggio">Id del Messaggio.</param>
    ''' <param name="aParam">Array dei Parametri da inserire.</param>
    ''' <returns>Restituisce la selezione fatta dall'utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strIdMessaggio As String, ByVal ParamArray aParam() As String) As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow

        ' Text, buttons, icon and default button all come from the message row found by id.
        ' aParam fills bridator placeholders through DbConfig.TextMessaggio.
        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        With objRowMessaggio

            ' Stored numbers are cast straight to the WinForms enums. CType does not check
            ' that a value is defined, so the row must hold valid enum values.
            Return Messaggio(DbConfig.TextMessaggio(.S520_Text, aParam), _strCaption, _MessageBoxButtons(.S520_Buttons), _MessageBoxIcon(.S520_Icon), _MessageBoxDefaultButtons(.S520_ButtonsDefault))

        End With

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="strIdMessaggio">Id del Messaggio.</param>
    ''' <param name="colParam">Collezione dei Parametri da inserire.</param>
    ''' <returns>Restituisce la selezione fatta dall'utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strIdMessaggio As String, ByVal colParam As Collections.Specialized.StringCollection) As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow

        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        With objRowMessaggio

            Dim aParam() As String = Nothing

            ' A missing or empty collection passes Nothing as the parameter array. Otherwise
            ' the strings are copied in order into indexes 0 to Count - 1.
            If colParam IsNot Nothing AndAlso colParam.Count > 0 Then
                ReDim aParam(colParam.Count - 1)
                colParam.CopyTo(aParam, 0)
            End If

            Return Messaggio(DbConfig.TextMessaggio(.S520_Text, aParam), _strCaption, _MessageBoxButtons(.S520_Buttons), _MessageBoxIcon(.S520_Icon), _MessageBoxDefaultButtons(.S520_ButtonsDefault))

        End With

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="strIdMessaggio">Id del Messaggio.</param>
    ''' <param name="objMessageBoxButtons">Si sceglie il settaggio delle icone possibili: Icone Standard, assegna la proprietà .Buttons.</param>
    ''' <param name="aParam">Array dei Parametri da inserire.</param>
    ''' <returns>Restituisce la selezione fatta dall'utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strIdMessaggio As String, ByVal objMessageBoxButtons As MessageBoxButtons, ByVal ParamArray aParam() As String) As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow

        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        With objRowMessaggio

            ' The caller's buttons replace the stored ones. Icon and default button still come
            ' from the row.
            Return Messaggio(DbConfig.TextMessaggio(.S520_Text, aParam), _strCaption, objMessageBoxButtons, _MessageBoxIcon(.S520_Icon), _MessageBoxDefaultButtons(.S520_ButtonsDefault))

        End With

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="strIdMessaggio">Id del Messaggio.</param>
    ''' <param name="objMessageBoxButtons">Si sceglie il settaggio delle icone possibili: Icone Standard, assegna la proprietà .Buttons.</param>
    ''' <param name="objMessageBoxIcon">Icona da visualizzare nella Message Box.</param>
    ''' <param name="aParam">Array dei Parametri da inserire.</param>
    ''' <returns>Restituisce la selezione fatta dall'utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strIdMessaggio As String, ByVal objMessageBoxButtons As MessageBoxButtons, ByVal objMessageBoxIcon As MessageBoxIcon, ByVal ParamArray aParam() As String) As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow

        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        With objRowMessaggio

            ' Only the default button still comes from the row.
            Return Messaggio(DbConfig.TextMessaggio(.S520_Text, aParam), _strCaption, objMessageBoxButtons, objMessageBoxIcon, _MessageBoxDefaultButtons(.S520_ButtonsDefault))

        End With

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="strIdMessaggio">Id del Messaggio</param>
    ''' <param name="objMessageBoxButtons">Si sceglie il settaggio delle icone possibili: Icone Standard, assegna la proprietà .Buttons.</param>
    ''' <param name="objMessageBoxIcon">Icona da visualizzare nella Message Box</param>
    ''' <param name="objMessageBoxDefaultButton">Assegna il buttons Predefinito di default nella Messagge Box</param>
    ''' <param name="aParam">Array dei Parametri da inserire.</param>
    ''' <returns>Restituisce la selezione fatta dall'utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strIdMessaggio As String, ByVal objMessageBoxButtons As MessageBoxButtons, ByVal objMessageBoxIcon As MessageBoxIcon, ByVal objMessageBoxDefaultButton As MessageBoxDefaultButton, ByVal ParamArray aParam() As String) As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow
        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        With objRowMessaggio

            ' The row supplies only the text here.
            Return Messaggio(DbConfig.TextMessaggio(.S520_Text, aParam), _strCaption, objMessageBoxButtons, objMessageBoxIcon, objMessageBoxDefaultButton)

        End With

    End Function

    ''' <summary>
    ''' Metodo generico per la gestione della Messagge Box.
    ''' </summary>
    ''' <param name="strText">Inserimento del testo visualizzato nella Message Box</param>
    ''' <param name="strCaption">Inserimento del testo visualizzato nella Barra del titolo della Messagge Box</param>
    ''' <param name="objMessageBoxButtons">Si sceglie il settaggio delle icone possibili: Icone Standard, assegna la proprietà .Buttons.</param>
    ''' <param name="objMessageBoxIcon">Si sceglie il settaggio delle icone visibili all'interno della Messagge Box</param>
    ''' <param name="objMessageBoxDefaultButton">Assegna il buttons Predefinito di default nella Messagge Box</param>
    ''' <returns>Restituisce la selezione fatta dall'Utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal strText As String, ByVal strCaption As String, ByVal objMessageBoxButtons As MessageBoxButtons, ByVal objMessageBoxIcon As MessageBoxIcon, ByVal objMessageBoxDefaultButton As MessageBoxDefaultButton) As DialogResult

        ' Se la caption e' vuota mette uno spazio altrimenti un warning di VB.Net processo batch
        If strCaption = String.Empty Then
            ' An empty caption is replaced by a single space before the box is shown.
            strCaption = " "
        End If

        Dim objResult As DialogResult

        objResult = MessageBox.Show(strText, strCaption, objMessageBoxButtons, objMessageBoxIcon, objMessageBoxDefaultButton)

        ' Debug.WriteLine is compiled only into debug builds, so release builds skip this
        ' trace.
        Debug.WriteLine(objResult.ToString())

        Return objResult

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="objOwner">Finestra che possiede la MessBox</param>
    ''' <param name="strCaption">Caption della Finestra</param>
    ''' <param name="strIdMessaggio">Id del Messaggio</param>
    ''' <param name="aParam">Array dei Parametri da inserire</param>
    ''' <returns>Restituisce la selezione fatta dall'Utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal objOwner As System.Windows.Forms.IWin32Window, ByVal strCaption As String, ByVal strIdMessaggio As String, ByVal ParamArray aParam() As String) As DialogResult

        Dim objResult As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow
        ' This overload and the next use the caption passed in, not the shared Caption
        ' property.
        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        If strCaption = String.Empty Then
            strCaption = " "
        End If

        ' The owner keeps the box modal to the given window.
        objResult = MessageBox.Show(objOwner, DbConfig.TextMessaggio(objRowMessaggio.S520_Text, aParam), strCaption, _
        _MessageBoxButtons(objRowMessaggio.S520_Buttons), _
                                    _MessageBoxIcon(objRowMessaggio.S520_Icon), _
                                    _MessageBoxDefaultButtons(objRowMessaggio.S520_ButtonsDefault))

        Return objResult

    End Function

    ''' <summary>
    ''' Metodo per la gestione della Messagge Box mediante risorsa.
    ''' </summary>
    ''' <param name="objOwnerHwnd">Finestra che possiede la MessBox</param>
    ''' <param name="strCaption">Caption della Finestra</param>
    ''' <param name="strIdMessaggio">Id del Messaggio</param>
    ''' <param name="aParam">Array dei Parametri da inserire</param>
    ''' <returns>Restituisce la selezione fatta dall'Utente.</returns>
    Public Overloads Shared Function Messaggio(ByVal objOwnerHwnd As Int32, ByVal strCaption As String, ByVal strIdMessaggio As String, ByVal ParamArray aParam() As String) As DialogResult

        Dim objResult As DialogResult

        Dim objRowMessaggio As dsS520Messaggi.S520MessaggiRow
        objRowMessaggio = CType(DbConfig.ReadDbSetting().FoundRowMessagio(strIdMessaggio), dsS520Messaggi.S520MessaggiRow)

        If strCaption = String.Empty Then
            strCaption = " "
        End If

        ' Native MessageBox is used so a raw window handle can own the box. Or-ing the values
        ' works because the WinForms button, icon and default-button enum values equal the
        ' Win32 MB flags. The returned ids 1 to 7 map onto DialogResult.OK through
        ' DialogResult.No.
        objResult = CType(WinApi.MessageBoxApi(objOwnerHwnd, DbConfig.TextMessaggio(objRowMessaggio.S520_Text, aParam), strCaption, _
                            CType(_MessageBoxButtons(objRowMessaggio.S520_Buttons), Integer) Or _
                            CType(_MessageBoxIcon(objRowMessaggio.S520_Icon), Integer) Or _
                        CType(_MessageBoxDefaultButtons(objRowMessaggio.S520_ButtonsDefault), Integer)), _
                        DialogResult)
        Return objResult

    End Function

#End Region

#Region "Metodi privati"

    ''' <summary>
    ''' Metodo per la gestione in forma numerica dei Buttons.
    ''' </summary>
    ''' <param name="intButtons">Valore numerico</param>
    ''' <returns>Restituisce la MessageBoxButtons del Valore numerico in parametro</returns>
    Private Shared Function _MessageBoxButtons(ByVal intButtons As Int32) As MessageBoxButtons
        ' There is no range check, so an undefined number is passed on unchanged.
        Return CType(intButtons, MessageBoxButtons)
    End Function

    ''' <summary>
    ''' Metodo per la gestione in forma numerica delle Icon.
    ''' </summary>
    ''' <param name="intIcon">Valore numerico</param>
    ''' <returns>Restituisce la MessageBoxIcon del Valore numerico in parametro</returns>
    Private Shared Function _MessageBoxIcon(ByVal intIcon As Int32) As MessageBoxIcon
        Return CType(intIcon, MessageBoxIcon)
    End Function

    ''' <summary>
    ''' Metodo per la gestione in forma numerica dei DefaultButtons.
    ''' </summary>
    ''' <param name="intDefaultButtons">Valore numerico</param>
    ''' <returns>Restituisce la MessageBoxDefaultButton del Valore numerico in parametro</returns>
    Private Shared Function _MessageBoxDefaultButtons(ByVal intDefaultButtons As Int32) As MessageBoxDefaultButton
        Return CType(intDefaultButtons, MessageBoxDefaultButton)
    End Function

#End Region

End Class
