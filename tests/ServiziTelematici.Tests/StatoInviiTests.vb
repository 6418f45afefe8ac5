Imports Xunit

''' <summary>The main window's "Stato invii" and "Elenco errori" lists: what the Sistema TS says about the month's sendings.</summary>
<Collection("ServiziTelematici")>
Public Class StatoInviiTests
    Public Sub New(ambiente As Ambiente)
    End Sub

    <Fact>
    Public Sub StatoInvii_ElencaGliInviiDelMeseScelto()
        Dim principale = Ambiente.Accedi()
        principale.dtaStato.Value = New Date(2025, 3, 20)

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button2))

        Dim riga = principale.lstView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = Ambiente.Protocollo)
        Assert.Equal("01/03/2025 10:15:00", riga.SubItems(0).Text)
        ' One of the two prescriptions names a patient the practice has no record of.
        Assert.Equal("Elaborato con errori", riga.SubItems(2).Text)
        Assert.Equal(Color.Red, riga.ForeColor)
    End Sub

    <Fact>
    Public Sub ElencoErrori_MostraLEsitoDiOgniRicetta()
        ' A second sending, on 20 March, of a prescription for the known patient.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "DELETE FROM Prescrizioni WHERE protocolloSAC = @p0; " &
                        "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, CodBarreUno, CodBarreDue, protocolloSAC, dataAccoglienza, TipoPresc) VALUES (NEWID(), 1, 'T1', '2025-03-20', 3, '12025', '000000458', @p0, '2025-03-20 09:30:00', 'F')", "40010000000000000000002")
        Dim principale = Ambiente.Accedi()
        principale.dtaStato.Value = New Date(2025, 3, 20)

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button3))

        Dim righe = principale.lstView.Items.Cast(Of ListViewItem)().Where(Function(i) i.SubItems(1).Text = Ambiente.Protocollo).ToList()
        Assert.Equal(2, righe.Count)
        Assert.Equal("", righe.Single(Function(i) i.SubItems(3).Text = "12025000000456").SubItems(2).Text)
        Assert.Equal("-Codice fiscale assistito non valido", righe.Single(Function(i) i.SubItems(3).Text = "12025000000457").SubItems(2).Text)
        ' The list covers the whole month, not only its first day.
        Assert.Equal("20/03/2025 09:30:00", principale.lstView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(3).Text = "12025000000458").SubItems(0).Text)
    End Sub

    <Fact>
    Public Sub ElencoErrori_RichiestaRifiutataMostraIlMotivo()
        Dim principale = Ambiente.Accedi()
        ' The doctor's PIN at the Sistema TS has changed since the program read it: the SAC refuses the request.
        RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = '0987654321' WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed)
        Try
            Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button3))

            Assert.Equal("Pincode errato", messaggi.Last())
            Assert.True(principale.GroupBox3.Enabled AndAlso principale.GroupBox4.Enabled)
            Assert.Equal(Cursors.Default, principale.Cursor)
        Finally
            RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = @p1 WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed, Ambiente.Pin)
        End Try
    End Sub
End Class
