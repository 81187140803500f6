Namespace Global.Bridator.Framework.Base.Serv_Messaggi

  ''' <summary>
  ''' Identificativi (PK_ID della tabella S520Messaggi) dei messaggi del framework.
  ''' </summary>
  Public Class ServMessaggi

    ''' <summary>
    ''' Each value equals its constant's name and is used as a PK_ID key of the S520Messaggi table
    ''' that LoadMessaggiDesing.ReadMessaggi fills from Messaggi.txt. Changing a value breaks the
    ''' match with the catalog row of the same id. These are Const members, so callers compile the
    ''' value into their own code and must be rebuilt when a value changes.
    ''' </summary>
    Public Const BridatorPrint_StpDefault As String = "BridatorPrint_StpDefault"
    Public Const CancellaRigheError As String = "CancellaRigheError"
    Public Const CancellaRigheNoTab As String = "CancellaRigheNoTab"
    Public Const ChiudMnuPri As String = "ChiudMnuPri"
    Public Const CreaOggettoError As String = "CreaOggettoError"
    Public Const DesktopColors As String = "DesktopColors"
    Public Const DesktopSize As String = "DesktopSize"
    Public Const DesktopSmallFonts As String = "DesktopSmallFonts"
    Public Const DettOggettoNonRemoto As String = "DettOggettoNonRemoto"
    Public Const DettOggettoRemoto As String = "DettOggettoRemoto"
    Public Const DiskError As String = "DiskError"
    Public Const DrvArcNotExists As String = "DrvArcNotExists"
    Public Const ErrChiamata As String = "ErrChiamata"
    Public Const EseguiSelectError As String = "EseguiSelectError"
    Public Const FileNotFound As String = "FileNotFound"
    Public Const GetTypeError As String = "GetTypeError"
    Public Const ImpAccUtente As String = "ImpAccUtente"
    Public Const ImpostazFormData As String = "ImpostazFormData"
    Public Const ImpostazSepCifre As String = "ImpostazSepCifre"
    Public Const ImpostazSepData As String = "ImpostazSepData"
    Public Const ImpostazSepDecim As String = "ImpostazSepDecim"
    Public Const LoadAssemblyError As String = "LoadAssemblyError"
    ''' <summary>
    ''' The identifiers are kept in alphabetical order, ignoring case. A new one can be placed in
    ''' its sorted position without changing the others.
    ''' </summary>
    Public Const MergeDtGiaPresente As String = "MergeDtGiaPresente"
    Public Const MergeError As String = "MergeError"
    Public Const NoFindChmXml As String = "NoFindChmXml"
    Public Const NoFindManuale As String = "NoFindManuale"
    Public Const OpEscCorso As String = "OpEscCorso"
    Public Const ParametroNullo As String = "ParametroNullo"
    Public Const ProtectedWriteDisk As String = "ProtectedWriteDisk"
    Public Const ReadyDisk As String = "ReadyDisk"
    Public Const RitornaModificheError As String = "RitornaModificheError"
    Public Const RitornaNomeTabellaError As String = "RitornaNomeTabellaError"
    Public Const UacAttivo As String = "UacAttivo"
    Public Const UteNoAccCodFisc As String = "UteNoAccCodFisc"
    Public Const UteNoAccSalvRip As String = "UteNoAccSalvRip"
    Public Const UteNoAutorizza As String = "UteNoAutorizza"
    Public Const UtentiAttPrg As String = "UtentiAttPrg"
    Public Const WriteVolumeLabel As String = "WriteVolumeLabel"
    ''' <summary>
    ''' Adding a constant here has no effect until Messaggi.txt has a row whose first tab-separated
    ''' field is the same string.
    ''' </summary>
    Public Const XmlAppConfigUnspecified As String = "XmlAppConfigUnspecified"
    Public Const XmlFileError As String = "XmlFileError"
    Public Const XmlKeyNotFound As String = "XmlKeyNotFound"
    Public Const XmlKeyValueNotFound As String = "XmlKeyValueNotFound"
    Public Const XmlPathInvalid As String = "XmlPathInvalid"
    Public Const XmlPathNotFound As String = "XmlPathNotFound"

  End Class

End Namespace
