Imports Xunit

''' <summary>The login job: LoginForm1 takes the command line the practice starts it with, reads the studio and the
''' credentials from datibase and checks the password with the Sistema TS "stato invii sintetico" service.</summary>
<Collection("ServiziTelematici")>
Public Class AccessoTests
    Public Sub New(ambiente As Ambiente)
    End Sub

    <Fact>
    Public Sub PasswordGiusta_ApreLaFinestraPrincipale()
        Dim principale = Ambiente.Accedi()

        Assert.True(principale.Visible)
        Assert.Equal(Ambiente.Utente, ServiziTelematici.Globali.USER_NAME)
        Assert.Equal("120", ServiziTelematici.Globali.gCodReg)
        Assert.Equal("ROSSI", ServiziTelematici.Globali.gCognomeMedico)
        Assert.Equal("MARIO", ServiziTelematici.Globali.gNomeMedico)
        Assert.Contains("Initial Catalog=DB" & Ambiente.CodMed & ";", ServiziTelematici.Globali.gConnessioneDB)
    End Sub

    <Fact>
    Public Sub NominativoDiUnaSolaParolaBreve_IlLavoroSiSvolge()
        ' A studio registered with the surname only; the job run here is an RTF turned into PDF.
        Dim documento = Path.Combine(Ambiente.Cartella, "backup", "nominativo.pdf")
        File.WriteAllText(Path.ChangeExtension(documento, ".rtf"), "{\rtf1\ansi Referto\par}")
        If File.Exists(documento) Then File.Delete(documento)
        RegistriMef.Sql("datibase", "UPDATE [Anagrafica Studio] SET Nominativo = 'ROSSI' WHERE CodiceM = @p0", Ambiente.CodMed)
        Try
            Dim principale As Boolean
            Ambiente.Avvia("-EsciM|RTFtoPDF|nominativo.rtf", principale)
        Finally
            RegistriMef.Sql("datibase", "UPDATE [Anagrafica Studio] SET Nominativo = 'ROSSI MARIO' WHERE CodiceM = @p0", Ambiente.CodMed)
        End Try

        Assert.True(File.Exists(documento))
    End Sub

    <Fact>
    Public Sub PasswordErrata_RifiutaLAccesso()
        Dim principale As Boolean
        ' The host passes user, password, PIN and substitute after the tag.
        Dim messaggi = Ambiente.Avvia("-EsciS|TestSiero|" & Ambiente.Utente & "|Sbagliata|" & Ambiente.Pin & "|X", principale)

        ' The service's refusal, then the advice to check the password on the Sistema TS site; then the program ends.
        Assert.Equal(2, messaggi)
        Assert.False(principale)
    End Sub

    <Fact>
    Public Sub SenzaRigaDiComando_TerminaSenzaAprireNulla()
        Dim principale As Boolean
        Dim messaggi = Ambiente.Avvia(Nothing, principale)

        Assert.Equal(0, messaggi)
        Assert.False(principale)
    End Sub
End Class
