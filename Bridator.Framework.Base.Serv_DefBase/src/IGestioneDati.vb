Imports Bridator.Framework.Base.Serv_Eccezioni
#Region " Interfacce "
''' <summary>
''' Interfaccia per la gestione dei dati da IUD (Insert Update Delete)
''' </summary>
''' <remarks>
''' Interfaccia che verra' definita obsoleta nei futuri refactoring...
''' </remarks>
Public Interface IGestioneDati
    ''' <summary>
    ''' Each method receives the form's dataset and returns a DataSetBase. BindingPosition selects
    ''' which navigation step is requested.
    ''' </summary>
    Function LeggiDatiForm(ByVal dsForm As DataSetBase, ByVal BindingPosition As BindingPosition) As DataSetBase
    Function AggiornaDatiForm(ByVal dsForm As DataSetBase) As DataSetBase
    Function FindByDatiForm(ByVal dsForm As DataSetBase, ByVal objConditions As Conditions) As DataSetBase
End Interface
#End Region
