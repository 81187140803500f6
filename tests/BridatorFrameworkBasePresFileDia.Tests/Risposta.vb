''' <summary>
''' Risponde dal test a una finestra modale (message box o dialogo): al primo tick in cui trova
''' una form aperta diversa da quelle note ne registra i testi e preme il pulsante indicato.
''' </summary>
Public Class Risposta
  Implements IDisposable

  Private WithEvents _tmr As New Timer With {.Interval = 100}
  Private ReadOnly _objRisultato As DialogResult
  Private ReadOnly _colNote As New List(Of Form)
  Public Testi As New List(Of String)
  Public Azione As Action(Of Form)

  Public Sub New(ByVal objRisultato As DialogResult)
    _objRisultato = objRisultato
    For Each f As Form In Application.OpenForms
      _colNote.Add(f)
    Next
    _tmr.Start()
  End Sub

  Private Shared Sub _Raccogli(ByVal c As Control, ByVal colTesti As List(Of String), ByVal colBottoni As List(Of Button))
    If c.Text <> "" Then colTesti.Add(c.Text)
    If TypeOf c Is Button Then colBottoni.Add(CType(c, Button))
    For Each figlio As Control In c.Controls
      _Raccogli(figlio, colTesti, colBottoni)
    Next
  End Sub

  Private Sub _tmr_Tick(sender As Object, e As EventArgs) Handles _tmr.Tick
    For Each f As Form In Application.OpenForms
      If _colNote.Contains(f) OrElse Not f.Visible Then Continue For
      _tmr.Stop()
      Dim colBottoni As New List(Of Button)
      _Raccogli(f, Testi, colBottoni)
      ' Il message box di Mono disegna il testo senza un controllo: lo si legge dai suoi campi.
      For Each objCampo As Reflection.FieldInfo In f.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If objCampo.FieldType Is GetType(String) AndAlso objCampo.GetValue(f) IsNot Nothing Then Testi.Add(CStr(objCampo.GetValue(f)))
      Next
      If Azione IsNot Nothing Then
        Azione(f)
        Exit Sub
      End If
      Dim objBottone As Button = colBottoni.FirstOrDefault(Function(b) b.DialogResult = _objRisultato)
      If objBottone IsNot Nothing Then
        objBottone.PerformClick()
      Else
        f.DialogResult = _objRisultato
        f.Close()
      End If
      Exit Sub
    Next
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    _tmr.Stop()
    _tmr.Dispose()
  End Sub
End Class
