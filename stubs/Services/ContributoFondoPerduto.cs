// Stand-in for the ContributoFondoPerdutoV4 service (grant applications, WS_UrlC): same contract and
// behaviour as DelegaAdE (see B2BUploadService in DelegaAdE.cs).
namespace ServicesStub;

public class ContributoFondoPerdutoService : B2BUploadService { protected override string SvcName => "ContributoFondoPerdutoV4"; }
