''' <summary>
''' Svuota i controlli di una maschera: visita l'albero dei controlli a partire da ctl
''' (come AbilitaDisabilitaControlli).
''' </summary>
Public Class SvuotaControlli

    Public Sub SvuotaControlliDev(ByVal ctl As Control)
        If TypeOf ctl Is DevExpress.XtraEditors.CheckEdit Then
            CType(ctl, DevExpress.XtraEditors.CheckEdit).Checked = False
        ElseIf TypeOf ctl Is DevExpress.XtraEditors.TextEdit Then
            CType(ctl, DevExpress.XtraEditors.TextEdit).EditValue = Nothing
        ElseIf TypeOf ctl Is TextBox Then
            ctl.Text = ""
        Else
            For Each figlio As Control In ctl.Controls
                SvuotaControlliDev(figlio)
            Next
        End If
    End Sub

End Class
