/*
 * Reads and writes rows of the SchedaFragilita table, where the pair Anno and CF picks out one
 * record. Subclasses use the protected base_ methods. base_getItem and base_getList run selects
 * and turn each DataRow into a dati_SchedaFragilita through drToDataField, and base_elimina
 * deletes a row. base_Salva checks the item, looks for a row with the same Anno and CF, and then
 * runs either the private insert or the private update. Every statement uses named, typed
 * SqlCommand parameters and runs through the database helper, and every save stamps the current
 * login from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using System.Data.SqlTypes;
using System.Windows.Forms;
using ZalvilixMediciWin;

/// <summary>
/// Holds no state of its own: each method builds a fresh SqlCommand and passes it to the static
/// database helper, so calls do not depend on each other except inside base_Salva, which reads
/// before it writes.
/// </summary>
public abstract class SchedaFragilitaBase {
  /// <summary>
  /// Removes the record whose Anno and CF match the arguments, using the same key that base_getItem
  /// and the update use. It returns true when database.Execute returns a nonzero value and false
  /// when it returns zero, for example when no row had that pair.
  /// </summary>
  protected bool base_elimina(int anno, string cf) {
    
  
    
    SqlCommand cmd = new SqlCommand(@"delete from [SchedaFragilita] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
    // CF is declared as VarChar 16 here and in every other command, so the key is sent with the
    // same type in delete, select, insert and update.
    cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
    cmd.Parameters["Anno"].Value = anno;
    cmd.Parameters["CF"].Value = cf;

    // Execute takes the command by ref; the method only compares its result with zero and does not
    // inspect it further.
    return database.Execute(ref cmd)!=0;
  }
  
  /// <summary>
  /// Loads a single record by its Anno and CF key. It returns null when the select finds no row,
  /// and base_Salva relies on that null to choose between insert and update.
  /// </summary>
  protected dati_SchedaFragilita base_getItem(int anno, string cf) {


    SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilita] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
    cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
    cmd.Parameters["Anno"].Value = anno;
    cmd.Parameters["CF"].Value = cf;

    
    
    // The query has no ORDER BY, so if several rows share the same Anno and CF, which one comes
    // first is up to the server.
    DataTable dt = database.getDataTableFromCmd(ref cmd);
  
    
    dati_SchedaFragilita ret = null;
    // Only the first row is mapped; any further matching rows are ignored.
    if (dt.Rows.Count > 0) {
      ret = drToDataField(dt.Rows[0]);
    }

    return ret;
  }

  /// <summary>
  /// Returns every record whose Codice equals the argument, or the whole table when the filter is
  /// skipped. The result is never null: with no matching rows the list is simply empty.
  /// </summary>
  protected List<dati_SchedaFragilita> base_getList(int codice) {


    // "WHERE 1=1" is always true, so the optional condition below can always be appended with a
    // leading AND, whether or not the filter is used.
    SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilita] 
				WHERE 1=1 ");
				
    // An int's text is never empty, so the filter is skipped only when codice prints as "-1". For
    // example, getList(7) appends " AND [SchedaFragilita].Codice = @codice" with 7 as the value,
    // while getList(-1) leaves the query as "WHERE 1=1" and returns all rows.
    if (codice.ToString() != "" && codice.ToString() != "-1") {
      cmd.CommandText += " AND [SchedaFragilita].Codice = @codice";
      cmd.Parameters.Add("codice", System.Data.SqlDbType.Int, 4);
      cmd.Parameters["codice"].Value = codice;
    }
    DataTable dt = database.getDataTableFromCmd(ref cmd);
  
    List<dati_SchedaFragilita> ret = new List<dati_SchedaFragilita>();
    // Each row goes through drToDataField, so list items get the same DBNull handling as the
    // single item from base_getItem.
    foreach (DataRow dr in dt.Rows) {
      ret.Add(drToDataField(dr));
    }

    return ret;
  }

  /// <summary>
  /// Adds a new record for the item. It is private and reached only through base_Salva, after
  /// IsValid has passed and no row with the same Anno and CF was found.
  /// </summary>
  private bool inserisci(dati_SchedaFragilita item) {
    // The column list and the VALUES list line up position by position, so a new column must go
    // into both at the same place. TIME_UPDATE and TIME_SINC take GETDATE(), the server's clock,
    // rather than a value from the item.
    SqlCommand cmd = new SqlCommand(@"insert into [SchedaFragilita] ([Codice], [Anno], [DataCompilazione], [PDRNominativo], [PDRIndirizzo], [PDRTelefono], [Vive], [Fumo], [Alcool], [TipoAlcool], [Fisica], [IncUrinaria], [IncFecale], [Peso], [Altezza], [TipoPeso], [DescPeso], [Cerebrovascolare], [Cardiovascolare], [BroncopneumopatiaCronica], [Mentale], [Neoplasie], [Dismetabolica], [InsRenaleCronica], [InsEpatica], [MalattiaAltro], [DescMalattiaAltro], [Diuretici], [Betabloccanti], [CalcioAntagonisti], [AntiCoagulantiAntiaggreganti], [AntiDiabetici], [AntiDislipidemici], [AntiPsicotici], [AntiDepressivi], [AntiEpilettici], [AntiParkinsoniani], [Cortisonici], [OrmoniTiroidei], [TIME_UPDATE], [USER_UPDATE], [InListaStampata], [CF], [TIME_SINC])
				  VALUES (@Codice, @Anno, @DataCompilazione, @PDRNominativo, @PDRIndirizzo, @PDRTelefono, @Vive, @Fumo, @Alcool, @TipoAlcool, @Fisica, @IncUrinaria, @IncFecale, @Peso, @Altezza, @TipoPeso, @DescPeso, @Cerebrovascolare, @Cardiovascolare, @BroncopneumopatiaCronica, @Mentale, @Neoplasie, @Dismetabolica, @InsRenaleCronica, @InsEpatica, @MalattiaAltro, @DescMalattiaAltro, @Diuretici, @Betabloccanti, @CalcioAntagonisti, @AntiCoagulantiAntiaggreganti, @AntiDiabetici, @AntiDislipidemici, @AntiPsicotici, @AntiDepressivi, @AntiEpilettici, @AntiParkinsoniani, @Cortisonici, @OrmoniTiroidei, GETDATE(), @USER_UPDATE, @InListaStampata, @CF, GETDATE())");
    // Each name declared here must match an @ placeholder in the SQL text. The VarChar sizes and
    // the int.MaxValue size of the two description fields must be kept in step with the update
    // command, which declares the same list.
    cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("DataCompilazione", System.Data.SqlDbType.DateTime, 16);
    cmd.Parameters.Add("PDRNominativo", System.Data.SqlDbType.VarChar, 255);
    cmd.Parameters.Add("PDRIndirizzo", System.Data.SqlDbType.VarChar, 255);
    cmd.Parameters.Add("PDRTelefono", System.Data.SqlDbType.VarChar, 100);
    cmd.Parameters.Add("Vive", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Alcool", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("TipoAlcool", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Fisica", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("IncUrinaria", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("IncFecale", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Peso", System.Data.SqlDbType.Float, 8);
    cmd.Parameters.Add("Altezza", System.Data.SqlDbType.Float, 8);
    cmd.Parameters.Add("TipoPeso", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("DescPeso", System.Data.SqlDbType.VarChar, int.MaxValue);
    cmd.Parameters.Add("Cerebrovascolare", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Cardiovascolare", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("BroncopneumopatiaCronica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Mentale", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Neoplasie", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Dismetabolica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("InsRenaleCronica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("InsEpatica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("MalattiaAltro", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("DescMalattiaAltro", System.Data.SqlDbType.VarChar, int.MaxValue);
    cmd.Parameters.Add("Diuretici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Betabloccanti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("CalcioAntagonisti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiCoagulantiAntiaggreganti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDiabetici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDislipidemici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiPsicotici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDepressivi", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiEpilettici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiParkinsoniani", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Cortisonici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("OrmoniTiroidei", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
    cmd.Parameters.Add("InListaStampata", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
    // Each item value passes through database.CheckNull with the same second argument before it is
    // assigned; what that call returns is decided by the helper, not here.
    cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
    cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
    cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
    cmd.Parameters["PDRNominativo"].Value = database.CheckNull(item.pdrnominativo, "-1232356");
    cmd.Parameters["PDRIndirizzo"].Value = database.CheckNull(item.pdrindirizzo, "-1232356");
    cmd.Parameters["PDRTelefono"].Value = database.CheckNull(item.pdrtelefono, "-1232356");
    cmd.Parameters["Vive"].Value = database.CheckNull(item.vive, "-1232356");
    cmd.Parameters["Fumo"].Value = database.CheckNull(item.fumo, "-1232356");
    cmd.Parameters["Alcool"].Value = database.CheckNull(item.alcool, "-1232356");
    cmd.Parameters["TipoAlcool"].Value = database.CheckNull(item.tipoalcool, "-1232356");
    cmd.Parameters["Fisica"].Value = database.CheckNull(item.fisica, "-1232356");
    cmd.Parameters["IncUrinaria"].Value = database.CheckNull(item.incurinaria, "-1232356");
    cmd.Parameters["IncFecale"].Value = database.CheckNull(item.incfecale, "-1232356");
    cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
    cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
    cmd.Parameters["TipoPeso"].Value = database.CheckNull(item.tipopeso, "-1232356");
    cmd.Parameters["DescPeso"].Value = database.CheckNull(item.descpeso, "-1232356");
    cmd.Parameters["Cerebrovascolare"].Value = database.CheckNull(item.cerebrovascolare, "-1232356");
    cmd.Parameters["Cardiovascolare"].Value = database.CheckNull(item.cardiovascolare, "-1232356");
    cmd.Parameters["BroncopneumopatiaCronica"].Value = database.CheckNull(item.broncopneumopatiacronica, "-1232356");
    cmd.Parameters["Mentale"].Value = database.CheckNull(item.mentale, "-1232356");
    cmd.Parameters["Neoplasie"].Value = database.CheckNull(item.neoplasie, "-1232356");
    cmd.Parameters["Dismetabolica"].Value = database.CheckNull(item.dismetabolica, "-1232356");
    cmd.Parameters["InsRenaleCronica"].Value = database.CheckNull(item.insrenalecronica, "-1232356");
    cmd.Parameters["InsEpatica"].Value = database.CheckNull(item.insepatica, "-1232356");
    cmd.Parameters["MalattiaAltro"].Value = database.CheckNull(item.malattiaaltro, "-1232356");
    cmd.Parameters["DescMalattiaAltro"].Value = database.CheckNull(item.descmalattiaaltro, "-1232356");
    cmd.Parameters["Diuretici"].Value = database.CheckNull(item.diuretici, "-1232356");
    cmd.Parameters["Betabloccanti"].Value = database.CheckNull(item.betabloccanti, "-1232356");
    cmd.Parameters["CalcioAntagonisti"].Value = database.CheckNull(item.calcioantagonisti, "-1232356");
    cmd.Parameters["AntiCoagulantiAntiaggreganti"].Value = database.CheckNull(item.anticoagulantiantiaggreganti, "-1232356");
    cmd.Parameters["AntiDiabetici"].Value = database.CheckNull(item.antidiabetici, "-1232356");
    cmd.Parameters["AntiDislipidemici"].Value = database.CheckNull(item.antidislipidemici, "-1232356");
    cmd.Parameters["AntiPsicotici"].Value = database.CheckNull(item.antipsicotici, "-1232356");
    cmd.Parameters["AntiDepressivi"].Value = database.CheckNull(item.antidepressivi, "-1232356");
    cmd.Parameters["AntiEpilettici"].Value = database.CheckNull(item.antiepilettici, "-1232356");
    cmd.Parameters["AntiParkinsoniani"].Value = database.CheckNull(item.antiparkinsoniani, "-1232356");
    cmd.Parameters["Cortisonici"].Value = database.CheckNull(item.cortisonici, "-1232356");
    cmd.Parameters["OrmoniTiroidei"].Value = database.CheckNull(item.ormonitiroidei, "-1232356");
    // USER_UPDATE comes from the logged-in code in Global, not from the item, so a record always
    // shows who saved it in this session.
    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
    cmd.Parameters["InListaStampata"].Value = database.CheckNull(item.inlistastampata, "-1232356");
    cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");

    // Reports success in the same way as base_elimina: true when Execute returns a nonzero value.
    return database.Execute(ref cmd)!=0;
  }

  /// <summary>
  /// Overwrites the existing record that has the item's Anno and CF. It is reached only from
  /// base_Salva, after base_getItem found such a row.
  /// </summary>
  private bool modifica(dati_SchedaFragilita item) { 
    // Anno and CF appear only in the WHERE clause and are never SET, so this command cannot change
    // a record's key. Codice, by contrast, is rewritten from the item. TIME_UPDATE and TIME_SINC
    // are refreshed to the server's GETDATE() on every update.
    SqlCommand cmd = new SqlCommand(@"update [SchedaFragilita] SET 
				[Codice] = @Codice, [DataCompilazione] = @DataCompilazione, [PDRNominativo] = @PDRNominativo, [PDRIndirizzo] = @PDRIndirizzo, [PDRTelefono] = @PDRTelefono, [Vive] = @Vive, [Fumo] = @Fumo, [Alcool] = @Alcool, [TipoAlcool] = @TipoAlcool, [Fisica] = @Fisica, [IncUrinaria] = @IncUrinaria, [IncFecale] = @IncFecale, [Peso] = @Peso, [Altezza] = @Altezza, [TipoPeso] = @TipoPeso, [DescPeso] = @DescPeso, [Cerebrovascolare] = @Cerebrovascolare, [Cardiovascolare] = @Cardiovascolare, [BroncopneumopatiaCronica] = @BroncopneumopatiaCronica, [Mentale] = @Mentale, [Neoplasie] = @Neoplasie, [Dismetabolica] = @Dismetabolica, [InsRenaleCronica] = @InsRenaleCronica, [InsEpatica] = @InsEpatica, [MalattiaAltro] = @MalattiaAltro, [DescMalattiaAltro] = @DescMalattiaAltro, [Diuretici] = @Diuretici, [Betabloccanti] = @Betabloccanti, [CalcioAntagonisti] = @CalcioAntagonisti, [AntiCoagulantiAntiaggreganti] = @AntiCoagulantiAntiaggreganti, [AntiDiabetici] = @AntiDiabetici, [AntiDislipidemici] = @AntiDislipidemici, [AntiPsicotici] = @AntiPsicotici, [AntiDepressivi] = @AntiDepressivi, [AntiEpilettici] = @AntiEpilettici, [AntiParkinsoniani] = @AntiParkinsoniani, [Cortisonici] = @Cortisonici, [OrmoniTiroidei] = @OrmoniTiroidei, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [InListaStampata] = @InListaStampata, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [CF] = @CF");
    cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
    // Anno is still declared and filled even though the SET list does not use it, because the
    // WHERE clause needs @Anno to find the row.
    cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("DataCompilazione", System.Data.SqlDbType.DateTime, 16);
    cmd.Parameters.Add("PDRNominativo", System.Data.SqlDbType.VarChar, 255);
    cmd.Parameters.Add("PDRIndirizzo", System.Data.SqlDbType.VarChar, 255);
    cmd.Parameters.Add("PDRTelefono", System.Data.SqlDbType.VarChar, 100);
    cmd.Parameters.Add("Vive", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Alcool", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("TipoAlcool", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Fisica", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("IncUrinaria", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("IncFecale", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("Peso", System.Data.SqlDbType.Float, 8);
    cmd.Parameters.Add("Altezza", System.Data.SqlDbType.Float, 8);
    cmd.Parameters.Add("TipoPeso", System.Data.SqlDbType.Int, 4);
    cmd.Parameters.Add("DescPeso", System.Data.SqlDbType.VarChar, int.MaxValue);
    cmd.Parameters.Add("Cerebrovascolare", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Cardiovascolare", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("BroncopneumopatiaCronica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Mentale", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Neoplasie", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Dismetabolica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("InsRenaleCronica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("InsEpatica", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("MalattiaAltro", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("DescMalattiaAltro", System.Data.SqlDbType.VarChar, int.MaxValue);
    cmd.Parameters.Add("Diuretici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Betabloccanti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("CalcioAntagonisti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiCoagulantiAntiaggreganti", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDiabetici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDislipidemici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiPsicotici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiDepressivi", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiEpilettici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("AntiParkinsoniani", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("Cortisonici", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("OrmoniTiroidei", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
    cmd.Parameters.Add("InListaStampata", System.Data.SqlDbType.Bit, 2);
    cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
    // As in the insert, every value except USER_UPDATE goes through database.CheckNull, so the
    // same item is written the same way whether or not its row already existed.
    cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
    cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
    cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
    cmd.Parameters["PDRNominativo"].Value = database.CheckNull(item.pdrnominativo, "-1232356");
    cmd.Parameters["PDRIndirizzo"].Value = database.CheckNull(item.pdrindirizzo, "-1232356");
    cmd.Parameters["PDRTelefono"].Value = database.CheckNull(item.pdrtelefono, "-1232356");
    cmd.Parameters["Vive"].Value = database.CheckNull(item.vive, "-1232356");
    cmd.Parameters["Fumo"].Value = database.CheckNull(item.fumo, "-1232356");
    cmd.Parameters["Alcool"].Value = database.CheckNull(item.alcool, "-1232356");
    cmd.Parameters["TipoAlcool"].Value = database.CheckNull(item.tipoalcool, "-1232356");
    cmd.Parameters["Fisica"].Value = database.CheckNull(item.fisica, "-1232356");
    cmd.Parameters["IncUrinaria"].Value = database.CheckNull(item.incurinaria, "-1232356");
    cmd.Parameters["IncFecale"].Value = database.CheckNull(item.incfecale, "-1232356");
    cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
    cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
    cmd.Parameters["TipoPeso"].Value = database.CheckNull(item.tipopeso, "-1232356");
    cmd.Parameters["DescPeso"].Value = database.CheckNull(item.descpeso, "-1232356");
    cmd.Parameters["Cerebrovascolare"].Value = database.CheckNull(item.cerebrovascolare, "-1232356");
    cmd.Parameters["Cardiovascolare"].Value = database.CheckNull(item.cardiovascolare, "-1232356");
    cmd.Parameters["BroncopneumopatiaCronica"].Value = database.CheckNull(item.broncopneumopatiacronica, "-1232356");
    cmd.Parameters["Mentale"].Value = database.CheckNull(item.mentale, "-1232356");
    cmd.Parameters["Neoplasie"].Value = database.CheckNull(item.neoplasie, "-1232356");
    cmd.Parameters["Dismetabolica"].Value = database.CheckNull(item.dismetabolica, "-1232356");
    cmd.Parameters["InsRenaleCronica"].Value = database.CheckNull(item.insrenalecronica, "-1232356");
    cmd.Parameters["InsEpatica"].Value = database.CheckNull(item.insepatica, "-1232356");
    cmd.Parameters["MalattiaAltro"].Value = database.CheckNull(item.malattiaaltro, "-1232356");
    cmd.Parameters["DescMalattiaAltro"].Value = database.CheckNull(item.descmalattiaaltro, "-1232356");
    cmd.Parameters["Diuretici"].Value = database.CheckNull(item.diuretici, "-1232356");
    cmd.Parameters["Betabloccanti"].Value = database.CheckNull(item.betabloccanti, "-1232356");
    cmd.Parameters["CalcioAntagonisti"].Value = database.CheckNull(item.calcioantagonisti, "-1232356");
    cmd.Parameters["AntiCoagulantiAntiaggreganti"].Value = database.CheckNull(item.anticoagulantiantiaggreganti, "-1232356");
    cmd.Parameters["AntiDiabetici"].Value = database.CheckNull(item.antidiabetici, "-1232356");
    cmd.Parameters["AntiDislipidemici"].Value = database.CheckNull(item.antidislipidemici, "-1232356");
    cmd.Parameters["AntiPsicotici"].Value = database.CheckNull(item.antipsicotici, "-1232356");
    cmd.Parameters["AntiDepressivi"].Value = database.CheckNull(item.antidepressivi, "-1232356");
    cmd.Parameters["AntiEpilettici"].Value = database.CheckNull(item.antiepilettici, "-1232356");
    cmd.Parameters["AntiParkinsoniani"].Value = database.CheckNull(item.antiparkinsoniani, "-1232356");
    cmd.Parameters["Cortisonici"].Value = database.CheckNull(item.cortisonici, "-1232356");
    cmd.Parameters["OrmoniTiroidei"].Value = database.CheckNull(item.ormonitiroidei, "-1232356");
    // Each update replaces USER_UPDATE with the current login, so the column records the last
    // person who saved, not the one who created the record.
    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
    cmd.Parameters["InListaStampata"].Value = database.CheckNull(item.inlistastampata, "-1232356");
    cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");

    // If the row was deleted between base_getItem and this call, the update matches nothing, and
    // the method returns whatever the nonzero test gives for Execute's result.
    return database.Execute(ref cmd)!=0;
  }
  
  /// <summary>
  /// Builds a dati_SchedaFragilita from one result row by column name, so the row must contain
  /// every column read here; the select * queries provide them. A missing column name makes the
  /// DataRow indexer throw.
  /// </summary>
  private dati_SchedaFragilita drToDataField(DataRow dr)
	{
		dati_SchedaFragilita dati = new dati_SchedaFragilita();
		// For numeric, date and bit columns, a DBNull value skips the assignment, so that field
		// keeps whatever value a new dati_SchedaFragilita already holds.
		if (dr["Codice"] != System.DBNull.Value)
		{
			dati.codice = Convert.ToInt32(dr["Codice"]);
		}
		if (dr["Anno"] != System.DBNull.Value)
		{
			dati.anno = Convert.ToInt32(dr["Anno"]);
		}
		if (dr["DataCompilazione"] != System.DBNull.Value)
		{
			dati.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
		}
		// Text columns are not checked for DBNull: DBNull.ToString() gives an empty string, so a
		// NULL name, address or phone becomes "" instead of null.
		dati.pdrnominativo = dr["PDRNominativo"].ToString();
		dati.pdrindirizzo = dr["PDRIndirizzo"].ToString();
		dati.pdrtelefono = dr["PDRTelefono"].ToString();
		if (dr["Vive"] != System.DBNull.Value)
		{
			dati.vive = Convert.ToInt32(dr["Vive"]);
		}
		if (dr["Fumo"] != System.DBNull.Value)
		{
			dati.fumo = Convert.ToBoolean(dr["Fumo"]);
		}
		if (dr["Alcool"] != System.DBNull.Value)
		{
			dati.alcool = Convert.ToBoolean(dr["Alcool"]);
		}
		if (dr["TipoAlcool"] != System.DBNull.Value)
		{
			dati.tipoalcool = Convert.ToInt32(dr["TipoAlcool"]);
		}
		if (dr["Fisica"] != System.DBNull.Value)
		{
			dati.fisica = Convert.ToInt32(dr["Fisica"]);
		}
		if (dr["IncUrinaria"] != System.DBNull.Value)
		{
			dati.incurinaria = Convert.ToInt32(dr["IncUrinaria"]);
		}
		if (dr["IncFecale"] != System.DBNull.Value)
		{
			dati.incfecale = Convert.ToInt32(dr["IncFecale"]);
		}
		if (dr["Peso"] != System.DBNull.Value)
		{
			// Peso and Altezza are float columns read as double, matching the Float parameters
			// used when saving.
			dati.peso = Convert.ToDouble(dr["Peso"]);
		}
		if (dr["Altezza"] != System.DBNull.Value)
		{
			dati.altezza = Convert.ToDouble(dr["Altezza"]);
		}
		if (dr["TipoPeso"] != System.DBNull.Value)
		{
			dati.tipopeso = Convert.ToInt32(dr["TipoPeso"]);
		}
		// DescPeso follows the same rule as the other text columns, so a NULL description is read
		// back as "".
		dati.descpeso = dr["DescPeso"].ToString();
		if (dr["Cerebrovascolare"] != System.DBNull.Value)
		{
			dati.cerebrovascolare = Convert.ToBoolean(dr["Cerebrovascolare"]);
		}
		if (dr["Cardiovascolare"] != System.DBNull.Value)
		{
			dati.cardiovascolare = Convert.ToBoolean(dr["Cardiovascolare"]);
		}
		if (dr["BroncopneumopatiaCronica"] != System.DBNull.Value)
		{
			dati.broncopneumopatiacronica = Convert.ToBoolean(dr["BroncopneumopatiaCronica"]);
		}
		if (dr["Mentale"] != System.DBNull.Value)
		{
			dati.mentale = Convert.ToBoolean(dr["Mentale"]);
		}
		if (dr["Neoplasie"] != System.DBNull.Value)
		{
			dati.neoplasie = Convert.ToBoolean(dr["Neoplasie"]);
		}
		if (dr["Dismetabolica"] != System.DBNull.Value)
		{
			dati.dismetabolica = Convert.ToBoolean(dr["Dismetabolica"]);
		}
		if (dr["InsRenaleCronica"] != System.DBNull.Value)
		{
			dati.insrenalecronica = Convert.ToBoolean(dr["InsRenaleCronica"]);
		}
		if (dr["InsEpatica"] != System.DBNull.Value)
		{
			dati.insepatica = Convert.ToBoolean(dr["InsEpatica"]);
		}
		if (dr["MalattiaAltro"] != System.DBNull.Value)
		{
			dati.malattiaaltro = Convert.ToBoolean(dr["MalattiaAltro"]);
		}
		// DescMalattiaAltro is also read with ToString, so NULL turns into an empty string here as
		// well.
		dati.descmalattiaaltro = dr["DescMalattiaAltro"].ToString();
		if (dr["Diuretici"] != System.DBNull.Value)
		{
			dati.diuretici = Convert.ToBoolean(dr["Diuretici"]);
		}
		if (dr["Betabloccanti"] != System.DBNull.Value)
		{
			dati.betabloccanti = Convert.ToBoolean(dr["Betabloccanti"]);
		}
		if (dr["CalcioAntagonisti"] != System.DBNull.Value)
		{
			dati.calcioantagonisti = Convert.ToBoolean(dr["CalcioAntagonisti"]);
		}
		if (dr["AntiCoagulantiAntiaggreganti"] != System.DBNull.Value)
		{
			dati.anticoagulantiantiaggreganti = Convert.ToBoolean(dr["AntiCoagulantiAntiaggreganti"]);
		}
		if (dr["AntiDiabetici"] != System.DBNull.Value)
		{
			dati.antidiabetici = Convert.ToBoolean(dr["AntiDiabetici"]);
		}
		if (dr["AntiDislipidemici"] != System.DBNull.Value)
		{
			dati.antidislipidemici = Convert.ToBoolean(dr["AntiDislipidemici"]);
		}
		if (dr["AntiPsicotici"] != System.DBNull.Value)
		{
			dati.antipsicotici = Convert.ToBoolean(dr["AntiPsicotici"]);
		}
		if (dr["AntiDepressivi"] != System.DBNull.Value)
		{
			dati.antidepressivi = Convert.ToBoolean(dr["AntiDepressivi"]);
		}
		if (dr["AntiEpilettici"] != System.DBNull.Value)
		{
			dati.antiepilettici = Convert.ToBoolean(dr["AntiEpilettici"]);
		}
		if (dr["AntiParkinsoniani"] != System.DBNull.Value)
		{
			dati.antiparkinsoniani = Convert.ToBoolean(dr["AntiParkinsoniani"]);
		}
		if (dr["Cortisonici"] != System.DBNull.Value)
		{
			dati.cortisonici = Convert.ToBoolean(dr["Cortisonici"]);
		}
		if (dr["OrmoniTiroidei"] != System.DBNull.Value)
		{
			dati.ormonitiroidei = Convert.ToBoolean(dr["OrmoniTiroidei"]);
		}
		if (dr["InListaStampata"] != System.DBNull.Value)
		{
			dati.inlistastampata = Convert.ToBoolean(dr["InListaStampata"]);
		}
		// CF is read the same way, so a NULL CF comes back as "". That empty value would then be
		// used as the key on a later base_Salva of this item.
		dati.cf = dr["CF"].ToString();
		return dati;
	}
  
  /// <summary>
  /// The single entry point for saving. It returns false without touching the database when IsValid
  /// fails; otherwise it returns the result of whichever write it runs.
  /// </summary>
  protected bool base_Salva(dati_SchedaFragilita item) {
    if (!item.IsValid()) {
      return false;
    }

    // Lookup by Anno and CF decides the path. For example, if no row has that Anno and CF,
    // base_getItem returns null and the item is inserted; if one exists, its columns are
    // overwritten by modifica. The read and the write are separate commands, not one transaction.
    if (base_getItem(item.anno,item.cf) == null) {
      return inserisci(item);
    } else {
      return modifica(item);
    }
  }
}
