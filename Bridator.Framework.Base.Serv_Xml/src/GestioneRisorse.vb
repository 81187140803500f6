Namespace Global.Bridator.Framework.Base.Serv_Risorse

  ''' <summary>
  ''' Accesso alle risorse del framework. I chiamanti ne creano un'istanza senza usarne membri.
  ''' </summary>
  Public Class GestioneRisorse
  End Class

End Namespace
