// Stand-in for the remote web services the programs call, one file per service, on the local web-service address
// (http://127.0.0.1:8090/ unless --urls or ASPNETCORE_URLS says otherwise). SIST is under /sist/, Sistema TS under /sistemats/.
using SistStandIn;
using SistemaTsStandIn;

var builder = WebApplication.CreateBuilder(args);
if (string.IsNullOrEmpty(builder.Configuration["urls"]) && string.IsNullOrEmpty(Environment.GetEnvironmentVariable("ASPNETCORE_URLS")))
    builder.WebHost.UseUrls("http://127.0.0.1:8090");
builder.Logging.SetMinimumLevel(LogLevel.Warning);
builder.WebHost.ConfigureKestrel(o => o.ConfigureEndpointDefaults(l => l.Use(AggiornamentoStandIn.PortaleTunnel.Connessione)));
var app = builder.Build();
// Mono's WCF client can wait out its timeout when it reuses a kept-alive connection: every answer closes its connection.
app.Use((context, next) => { context.Response.Headers.Connection = "close"; return next(); });
app.MapSist();
app.MapSistemaTs();
app.MapInvioPrescritto();
app.MapAnnullaPrescritto();
app.MapVisualizzaPrescritto();
app.MapInterrogaNreUtilizzati();
app.MapCertificatiMedici();
app.MapInvioTelematicoSanita();
app.MapElencoAssistiti();
app.MapListaEsentiReddito();
app.MapDocumentoSpesa730p();
app.MapElencoPersonaleIstruzione();
app.MapInserimentoTestSierologico();
app.MapElencoTestSierologici();
app.MapCancellazioneTestSierologico();
AggiornamentoStandIn.AggiornamentoService.Map(app);
AggiornamentoStandIn.AirService.Map(app);
AggiornamentoStandIn.FimmgService.Map(app);
AggiornamentoStandIn.FarmaStampatiService.Map(app);
app.Run();
