''' <summary>
''' Walks a WinForms control tree depth-first from a given root and switches one kind of input
''' control per method. Standard TextBox, ComboBox and CheckBox and the DevExpress CheckEdit are set
''' through Enabled, so Flag True turns them on. The DevExpress TextEdit, DateEdit, CalcEdit and
''' ComboBoxEdit are set through Properties.ReadOnly, so Flag True locks them. Each method needs a
''' control that is not Nothing, because it reads that control's Controls collection.
''' </summary>
Public Class AbilitaDisabilitaControlli

    Public Sub AbilitaDisabilitaTextBox(ByVal ctl As Control, ByVal Flag As Boolean)
        ' TryCast also matches classes derived from TextBox, so such controls are switched and
        ' their children are not searched.
        Dim itm As TextBox = TryCast(ctl, TextBox)
        ' A matching control is set and bridator own children are not visited. A control with no
        ' children ends that branch.
        If (itm IsNot Nothing) Then
            itm.Enabled = Flag
        ElseIf ctl.Controls.Count > 0 Then
            ' index% declares an Integer loop variable, and children are visited in Controls
            ' order.
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaTextBox(ctl.Controls(index), Flag)
            Next
        End If
    End Sub


    Public Sub AbilitaDisabilitaTextBoxDev(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As DevExpress.XtraEditors.TextEdit = TryCast(ctl, DevExpress.XtraEditors.TextEdit)
        If (itm IsNot Nothing) Then
            ' ReadOnly takes Flag directly, so True locks the editor, while the standard methods
            ' disable on False. To get the same effect a caller must pass the opposite value.
            ' DateEdit, CalcEdit and ComboBoxEdit derive from TextEdit, so this walk switches them
            ' too.
            itm.Properties.ReadOnly = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaTextBoxDev(ctl.Controls(index), Flag)
            Next
        End If
    End Sub


    Public Sub AbilitaDisabilitaDataBoxDev(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As DevExpress.XtraEditors.DateEdit = TryCast(ctl, DevExpress.XtraEditors.DateEdit)
        If (itm IsNot Nothing) Then
            ' Same read-only sense as the TextEdit walk: Flag True locks the editor.
            itm.Properties.ReadOnly = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaDataBoxDev(ctl.Controls(index), Flag)
            Next
        End If
    End Sub


    Public Sub AbilitaDisabilitaCalcBoxDev(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As DevExpress.XtraEditors.CalcEdit = TryCast(ctl, DevExpress.XtraEditors.CalcEdit)
        If (itm IsNot Nothing) Then
            itm.Properties.ReadOnly = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaCalcBoxDev(ctl.Controls(index), Flag)
            Next
        End If
    End Sub

    Public Sub AbilitaDisabilitaComboBox(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As ComboBox = TryCast(ctl, ComboBox)
        If (itm IsNot Nothing) Then
            ' Enabled sense, so False disables the combo box.
            itm.Enabled = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaComboBox(ctl.Controls(index), Flag)
            Next
        End If
    End Sub

    Public Sub AbilitaDisabilitaComboBoxDEV(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As DevExpress.XtraEditors.ComboBoxEdit = TryCast(ctl, DevExpress.XtraEditors.ComboBoxEdit)
        If (itm IsNot Nothing) Then
            itm.Properties.ReadOnly = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaComboBoxDEV(ctl.Controls(index), Flag)
            Next
        End If
    End Sub

    Public Sub AbilitaDisabilitaCheck(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As CheckBox = TryCast(ctl, CheckBox)
        If (itm IsNot Nothing) Then
            itm.Enabled = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaCheck(ctl.Controls(index), Flag)
            Next
        End If
    End Sub

    Public Sub AbilitaDisabilitaCheckDEV(ByVal ctl As Control, ByVal Flag As Boolean)
        Dim itm As DevExpress.XtraEditors.CheckEdit = TryCast(ctl, DevExpress.XtraEditors.CheckEdit)
        If (itm IsNot Nothing) Then
            ' CheckEdit is set through Enabled like the standard controls, unlike the other
            ' DevExpress methods, so True turns it on.
            itm.Enabled = Flag
        ElseIf ctl.Controls.Count > 0 Then
            For index% = 0 To ctl.Controls.Count - 1
                AbilitaDisabilitaCheckDEV(ctl.Controls(index), Flag)
            Next
        End If
    End Sub
End Class
