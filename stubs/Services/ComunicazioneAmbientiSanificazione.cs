// Stand-in for the ComunicazioneAmbientiSanificazione service (sanitisation expense notices, WS_UrlCS):
// same contract and behaviour as DelegaAdE (see B2BUploadService in DelegaAdE.cs).
namespace ServicesStub;

public class ComunicazioneAmbientiSanificazioneService : B2BUploadService { protected override string SvcName => "ComunicazioneAmbientiSanificazione"; }
