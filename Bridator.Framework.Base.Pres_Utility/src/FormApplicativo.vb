Imports System.Reflection

Namespace Global.Bridator.Framework.Base.Pres_GestioneFormApplicativo

  ''' <summary>
  ''' Base delle form applicative del framework.
  ''' </summary>
  Public Class FormApplicativo
    Inherits Form
  End Class

  ''' <summary>
  ''' Crea una form applicativa dentro un altro AppDomain e la mostra.
  ''' </summary>
  Public Class CreateFormWithinAppDomain

    Private Sub New()
    End Sub

    ''' <summary>
    ''' strForm e' il nome completo della classe della form ("Namespace.Classe"); l'assembly e'
    ''' quello che ha per nome il namespace. Con strForm vuoto si usa strFormDefault. I parametri
    ''' vanno al costruttore. La form, creata e mostrata nel dominio indicato, torna come proxy.
    ''' </summary>
    Public Shared Function Load(ByVal objAppDomain As AppDomain, ByVal strForm As String, ByVal strFormDefault As String, ByVal aobjParams() As Object) As FormApplicativo
      If String.IsNullOrEmpty(strForm) Then strForm = strFormDefault
      Dim strAssembly As String = strForm.Substring(0, Math.Max(0, strForm.LastIndexOf(".")))
      Dim objForm As FormApplicativo = CType(objAppDomain.CreateInstanceAndUnwrap(strAssembly, strForm, False, _
                                      BindingFlags.CreateInstance Or BindingFlags.Public Or BindingFlags.Instance, _
                                      Nothing, aobjParams, Nothing, Nothing), FormApplicativo)
      objForm.Show()
      Return objForm
    End Function
  End Class

End Namespace
