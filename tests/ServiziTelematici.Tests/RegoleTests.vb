Imports System.Text
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Encodings
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.OpenSsl
Imports Xunit

''' <summary>The rules the login rests on.</summary>
<Collection("ServiziTelematici")>
Public Class RegoleTests
    Public Sub New(ambiente As Ambiente)
    End Sub

    <Theory>
    <InlineData("A12345", 2, "S12345")>
    <InlineData("A12345", 1, "012345")>
    <InlineData("012345", 1, "&12345")>
    <InlineData("812345", 1, "&12345")>
    Public Sub CalcolaCodiceMedicoUtilizzatore_SpostaLaPrimaLetteraSecondoLoStudio(codMed As String, studio As Integer, atteso As String)
        ' A second studio moves the first character on by 17 and one per further studio, the main studio moves it back
        ' by 17 (by 10 for a leading 0); an apostrophe, which would break the SQL, becomes &.
        Dim prima = ServiziTelematici.Globali.gCodMed
        Try
            ServiziTelematici.Globali.gCodMed = codMed
            Assert.Equal(atteso, ServiziTelematici.Globali.CalcolaCodiceMedicoUtilizzatore(studio))
        Finally
            ServiziTelematici.Globali.gCodMed = prima
        End Try
    End Sub

    <Fact>
    Public Sub EncryptData_SiDecifraConLaChiaveDelSistemaTS()
        Dim cifrato = ServiziTelematici.Globali.EncryptData(Ambiente.Pin)

        Dim cartella = If(Environment.GetEnvironmentVariable("SERVICES_DATA"), Path.Combine(Ambiente.Radice, "stubs", "Services", "bin", "Debug", "net10.0"))
        Dim chiave = CType(New PemReader(New StringReader(File.ReadAllText(Path.Combine(cartella, "sistemats.key")))).ReadObject(), AsymmetricKeyParameter)
        Dim rsa As New Pkcs1Encoding(New RsaEngine())
        rsa.Init(False, chiave)
        Assert.Equal(Ambiente.Pin, Encoding.UTF8.GetString(rsa.ProcessBlock(cifrato, 0, cifrato.Length)))
    End Sub

    <Fact>
    Public Sub GestioneEtaPediatri_ContaFinoAllaDataDiConfronto()
        Dim anni, mesi, giorni As Integer
        ServiziTelematici.Globali.GestioneEtaPediatri(#3/10/2015#, #5/25/2020#, anni, mesi, giorni)
        Assert.Equal(5, anni)
        ' The months and days come back too: the patient search shows the child's age as 5a,2m,15g.
        Assert.Equal(2, mesi)
        Assert.Equal(15, giorni)
    End Sub
End Class
