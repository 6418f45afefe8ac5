Imports Xunit

''' <summary>The "Fatture" job: the practice's invoices sent to the Sistema TS as 730 expense documents; the protocol of an
''' accepted one is kept in FATTURE.</summary>
<Collection("ServiziTelematici")>
Public Class FattureTests
    ReadOnly numero As Integer = CInt(Date.Now.TimeOfDay.TotalSeconds)

    Public Sub New(ambiente As Ambiente)
    End Sub

    Private Sub Fattura(progressivo As Integer, partitaIva As String)
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "DELETE FROM Fatture WHERE Anno = @p1 AND Progressivo = @p0; " &
                        "INSERT INTO Fatture (UID, Codice, Data, Progressivo, Anno, PIVAFatturazione, TotaleFattura) VALUES (NEWID(), 'BNCLRA80A41H501X', @p2, @p0, @p1, @p3, 100)",
                        progressivo, Date.Today.Year, Date.Today, partitaIva)
    End Sub

    Private Function Protocollo(progressivo As Integer) As Object
        Return RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT ProtocolloSAC FROM Fatture WHERE Anno = @p1 AND Progressivo = @p0", progressivo, Date.Today.Year)
    End Function

    <Fact>
    Public Sub Fatture_DocumentoAccettato_SalvaIlProtocollo()
        Fattura(numero, "01234567890")
        Dim principale As Boolean

        ' Only the closing message ("Invio Fatture/a Completato!").
        Assert.Equal(1, Ambiente.Avvia("-EsciM|Fatture|" & numero & "/" & Date.Today.Year, principale))

        Assert.Matches("^[0-9]{18}$", CStr(Protocollo(numero)))
    End Sub

    <Fact>
    Public Sub Fatture_DocumentoNonValido_MostraGliErroriESenzaProtocollo()
        Fattura(numero + 1, "0123")
        Dim principale As Boolean

        ' The service's errors for the invoice, then the closing message.
        Assert.Equal(2, Ambiente.Avvia("-EsciM|Fatture|" & (numero + 1) & "/" & Date.Today.Year, principale))

        Assert.True(IsDBNull(Protocollo(numero + 1)))
    End Sub
End Class
