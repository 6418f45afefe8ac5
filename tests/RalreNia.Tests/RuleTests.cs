/*
 * Checks static rules of the data-access classes with plain inputs: counting ages from a birth
 * date, the shape check on a tax code, trimming ICD-9-CM codes, the refusal of incomplete records
 * in Salva, and database.CheckNull's mapping to DBNull. The class belongs to no collection and
 * uses no fixture.
 */
using System;
using Xunit;

namespace RalreNia.Tests
{
    // Rules of the data-access layer that run without a database.
    public class RuleTests
    {
        [Fact]
        public void EtaAsInt_CountsWholeYearsUntilTheBirthday()
        {
            DateTime today = DateTime.Today;
            // Every date is relative to today, so the test holds on any run date: exactly 30 years
            // ago gives 30, and one day later still gives 29.
            Assert.Equal(30, pazienti.EtaAsInt(today.AddYears(-30)));
            Assert.Equal(29, pazienti.EtaAsInt(today.AddYears(-30).AddDays(1)));
            Assert.Equal(0, pazienti.EtaAsInt(today.AddDays(-1)));
            // Born on 29 February: the birthday counts as 28 February in every year.
            DateTime leap = new DateTime(2000, 2, 29);
            // For 29 February 2000 the expected age is the year difference, less one while 28
            // February of this year is still ahead. Today 2025-02-27 gives 25 - 1 = 24; today
            // 2025-02-28 gives 25.
            int expected = today.Year - 2000 - (new DateTime(today.Year, 2, 28) > today ? 1 : 0);
            Assert.Equal(expected, pazienti.EtaAsInt(leap));
            // Eta gives the same count as a string.
            Assert.Equal(expected.ToString(), pazienti.Eta(leap));
        }

        [Fact]
        public void IsCFFormalmenteValido_ChecksTheShapeOnly()
        {
            Assert.True(pazienti.isCFFormalmenteValido("RSSMRA80A01H501U"));
            // Lower case is accepted as well.
            Assert.True(pazienti.isCFFormalmenteValido("rssmra80a41h501x"));
            // Each failing code differs from the first in one spot: Z in place of A as the ninth
            // character, the sixteenth character missing, or a digit in place of the final letter.
            Assert.False(pazienti.isCFFormalmenteValido("RSSMRA80Z01H501U"));
            Assert.False(pazienti.isCFFormalmenteValido("RSSMRA80A01H501"));
            Assert.False(pazienti.isCFFormalmenteValido("RSSMRA80A01H5011"));
        }

        [Fact]
        public void GetStrippedICD9CM_KeepsTheTextBeforeTheFirstLetter()
        {
            Assert.Equal("250.01", Diagnosi.getStrippedICD9CM("250.01A"));
            Assert.Equal("250.01", Diagnosi.getStrippedICD9CM("250.01a"));
            // V22 starts with a letter, so nothing comes before it and the result is empty.
            Assert.Equal("", Diagnosi.getStrippedICD9CM("V22"));
            Assert.Equal("401.9", Diagnosi.getStrippedICD9CM("401.9"));
        }

        [Fact]
        public void Salva_RefusesAnIncompleteRecordBeforeTouchingTheDatabase()
        {
            // The complete Ticket saved in DataAccessTests also sets scadenza, datainizio, tipo,
            // reddito and codese; this one sets none of them.
            Assert.False(new Ticket().Salva(new dati_Ticket { codice = "RSSMRA80A01H501U", pr = 1, patologia = "X", numero = "048" }));
            Assert.False(new CertINPS().Salva(new dati_CertINPS { codice = "RSSMRA80A01H501U", progr = 1 }));
            // A geriatric sheet is keyed by codice and anno: a year never set is refused.
            Assert.False(new Gerontologica().Salva(new dati_Gerontologica { codice = "RSSMRA80A01H501U" }));
        }

        [Fact]
        public void CheckNull_MapsTheSentinelToNull()
        {
            // The result is DBNull when the value is null or equals the sentinel given as second
            // argument; 5 against sentinel 0 comes back as it is.
            Assert.Equal(DBNull.Value, database.CheckNull(null, "-1"));
            Assert.Equal(DBNull.Value, database.CheckNull(0, 0));
            Assert.Equal(5, database.CheckNull(5, 0));
            // Only defaultOutput is named, so the sentinel keeps its default. Since "-1" comes
            // back unchanged, that default is not "-1".
            Assert.Equal("-1", database.CheckNull("-1", defaultOutput: "x"));
            // An unset date, what a NULL column reads back as, goes back as NULL.
            Assert.Equal(DBNull.Value, database.CheckNull(DateTime.MinValue, "-1232356"));
        }
    }
}
