/*
 * Reads, lists, inserts, updates and deletes rows of the Fatture table for derived classes. It
 * converts between DataRow results and dati_Fatture objects. Each query is a SqlCommand with typed
 * parameters that goes to the database helper: Execute for writes and getDataTableFromCmd for
 * reads. base_Salva is the save entry point: it checks item.IsValid, looks the row up by UID
 * through base_getItem, then chooses the private inserisci or modifica. Both read paths map rows
 * through drToDataField, and both write paths stamp USER_UPDATE from Global.CodiceMedicoLogin and
 * the time columns with the server's GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// The class is abstract and its data methods are protected or private, so only a derived class can
/// call them and decide what it exposes to other code.
/// </summary>
public abstract class FattureBase
{
		/// <summary>
		/// Deletes the row whose UID equals uid. The result is true only when database.Execute
		/// returns something other than 0, and false when it returns 0.
		/// </summary>
		protected bool base_elimina(Guid uid)
		{
			SqlCommand cmd = new SqlCommand(@"delete from [Fatture] 
				WHERE [UID] = @UID");
			// The parameter is typed UniqueIdentifier, so the Guid is bound with that SQL type
			// rather than as text.
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier);
            
			cmd.Parameters["UID"].Value = uid;
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// Fetches one row by UID and maps it through drToDataField. It returns null when no row
		/// matches, and base_Salva relies on that null to choose insert over update.
		/// </summary>
		protected dati_Fatture base_getItem(Guid uid)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Fatture] 
				WHERE [UID] = @UID");
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier); 
			cmd.Parameters["UID"].Value = uid;
			var result = database.getDataTableFromCmd(ref cmd);
			dati_Fatture item = null;
			// Only the first row is mapped; if more than one row carried the same UID, the rest
			// would be ignored.
			if (result.Rows.Count > 0)
			{
				item = drToDataField(result.Rows[0]);
			}
			return item;
		}

		/// <summary>
		/// Returns every row, or only those whose Codice contains codice as a substring. An empty
		/// result gives an empty list, never null.
		/// </summary>
		protected List<dati_Fatture> base_getList(string codice)
		{
			// WHERE 1=1 lets the optional filter be appended with a plain AND, whether or not a
			// filter is added.
			SqlCommand cmd = new SqlCommand(@"select * from [Fatture] 
				WHERE 1=1 ");

			// Null, the empty string and "-1" all mean no filter. Example: "-1" skips this block,
			// and the query returns every row in the table.
			if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
			{
				// The wildcards are joined on the server around the parameter value, so codice
				// travels as data and is not pasted into the SQL text. Example: codice "12"
				// matches Codice values "A12B" and "120" but not "1-2".
				cmd.CommandText += " AND [Fatture].Codice LIKE '%' + @codice + '%'";
				// The size 16 matches the Codice parameter declared in inserisci and modifica.
				cmd.Parameters.Add("codice", SqlDbType.VarChar,16);
				cmd.Parameters["codice"].Value = codice;
			}
			var result = database.getDataTableFromCmd(ref cmd);
			List<dati_Fatture> lista = new List<dati_Fatture>();
			foreach (DataRow dr in result.Rows)
			{
				lista.Add(drToDataField(dr));
			}
			return lista;
		}

		/// <summary>
		/// Inserts item as a new row and returns true when database.Execute returns non-zero. It is
		/// called only from base_Salva, after base_getItem found no row with item.uid. Columns in
		/// the column list and placeholders in VALUES are matched by position, so a new column
		/// needs the same slot in both lists, plus its own parameter declaration and value
		/// assignment below.
		/// </summary>
		private bool inserisci(dati_Fatture item)
		{
			// TIME_UPDATE and TIME_SINC take GETDATE() instead of a parameter, so the database
			// server's clock sets both, not the client's.
			SqlCommand cmd = new SqlCommand(@"insert into [Fatture] ([UID], [Codice], [Data], [Progressivo], [Anno], [RagioneSociale], [Indirizzo], [Cap], [Citta], [CF], [PIVA], [Quantita1], [Descrizione1], [Prezzo1], [AliquotaIVA1], [Quantita2], [Descrizione2], [Prezzo2], [AliquotaIVA2], [Quantita3], [Descrizione3], [Prezzo3], [AliquotaIVA3], [Quantita4], [Descrizione4], [Prezzo4], [AliquotaIVA4], [Quantita5], [Descrizione5], [Prezzo5], [AliquotaIVA5], [TotaleImponibile], [TotaleIVA], [PercRitAcconto], [TotaleRitAcconto], [TotaleFattura], [TIME_UPDATE], [USER_UPDATE], [NominativoMedico], [IndirizzoFatturazione], [CapFatturazione], [CittaFatturazione], [CFFatturazione], [PIVAFatturazione], [TipoOperazione], [TipoSpesa], [ProtocolloSAC], [DataAccoglienza], [Opzionale1], [Opzionale2], [Opzionale3], [Bollo], [Telematico], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Progressivo, @Anno, @RagioneSociale, @Indirizzo, @Cap, @Citta, @CF, @PIVA, @Quantita1, @Descrizione1, @Prezzo1, @AliquotaIVA1, @Quantita2, @Descrizione2, @Prezzo2, @AliquotaIVA2, @Quantita3, @Descrizione3, @Prezzo3, @AliquotaIVA3, @Quantita4, @Descrizione4, @Prezzo4, @AliquotaIVA4, @Quantita5, @Descrizione5, @Prezzo5, @AliquotaIVA5, @TotaleImponibile, @TotaleIVA, @PercRitAcconto, @TotaleRitAcconto, @TotaleFattura, GETDATE(), @USER_UPDATE, @NominativoMedico, @IndirizzoFatturazione, @CapFatturazione, @CittaFatturazione, @CFFatturazione, @PIVAFatturazione, @TipoOperazione, @TipoSpesa, @ProtocolloSAC, @DataAccoglienza, @Opzionale1, @Opzionale2, @Opzionale3, @Bollo, @Telematico, GETDATE())");
			// Each declaration fixes the SQL type and, for VarChar, the size. Float parameters
			// carry the double fields of dati_Fatture and Bit parameters its bool fields, matching
			// the Convert calls in drToDataField.
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier);
cmd.Parameters.Add("Codice", SqlDbType.VarChar,16);
cmd.Parameters.Add("Data", SqlDbType.DateTime);
cmd.Parameters.Add("Progressivo", SqlDbType.Int);
cmd.Parameters.Add("Anno", SqlDbType.Int);
cmd.Parameters.Add("RagioneSociale", SqlDbType.VarChar,255);
cmd.Parameters.Add("Indirizzo", SqlDbType.VarChar,255);
cmd.Parameters.Add("Cap", SqlDbType.VarChar,6);
cmd.Parameters.Add("Citta", SqlDbType.VarChar,6);
cmd.Parameters.Add("CF", SqlDbType.VarChar,16);
cmd.Parameters.Add("PIVA", SqlDbType.VarChar,11);
// The Quantita, Descrizione, Prezzo and AliquotaIVA groups numbered 1 to 5 are separate columns of
// the same row, so each invoice row holds exactly five such groups and no more.
cmd.Parameters.Add("Quantita1", SqlDbType.Int);
// The Descrizione columns are declared with size int.MaxValue rather than a fixed length like the
// other text columns.
cmd.Parameters.Add("Descrizione1", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo1", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA1", SqlDbType.Float);
cmd.Parameters.Add("Quantita2", SqlDbType.Int);
cmd.Parameters.Add("Descrizione2", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo2", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA2", SqlDbType.Float);
cmd.Parameters.Add("Quantita3", SqlDbType.Int);
cmd.Parameters.Add("Descrizione3", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo3", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA3", SqlDbType.Float);
cmd.Parameters.Add("Quantita4", SqlDbType.Int);
cmd.Parameters.Add("Descrizione4", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo4", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA4", SqlDbType.Float);
cmd.Parameters.Add("Quantita5", SqlDbType.Int);
cmd.Parameters.Add("Descrizione5", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo5", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA5", SqlDbType.Float);
cmd.Parameters.Add("TotaleImponibile", SqlDbType.Float);
cmd.Parameters.Add("TotaleIVA", SqlDbType.Float);
cmd.Parameters.Add("PercRitAcconto", SqlDbType.Float);
cmd.Parameters.Add("TotaleRitAcconto", SqlDbType.Float);
cmd.Parameters.Add("TotaleFattura", SqlDbType.Float);
// USER_UPDATE is the only value parameter that is not filled from a field of item.
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar,6);
cmd.Parameters.Add("NominativoMedico", SqlDbType.VarChar,255);
cmd.Parameters.Add("IndirizzoFatturazione", SqlDbType.VarChar,255);
cmd.Parameters.Add("CapFatturazione", SqlDbType.VarChar,6);
cmd.Parameters.Add("CittaFatturazione", SqlDbType.VarChar,255);
cmd.Parameters.Add("CFFatturazione", SqlDbType.VarChar,16);
cmd.Parameters.Add("PIVAFatturazione", SqlDbType.VarChar,11);
cmd.Parameters.Add("TipoOperazione", SqlDbType.VarChar,2);
cmd.Parameters.Add("TipoSpesa", SqlDbType.VarChar,2);
cmd.Parameters.Add("ProtocolloSAC", SqlDbType.VarChar,20);
cmd.Parameters.Add("DataAccoglienza", SqlDbType.DateTime);
cmd.Parameters.Add("Opzionale1", SqlDbType.VarChar,255);
cmd.Parameters.Add("Opzionale2", SqlDbType.VarChar,255);
cmd.Parameters.Add("Opzionale3", SqlDbType.VarChar,255);
cmd.Parameters.Add("Bollo", SqlDbType.Bit);
cmd.Parameters.Add("Telematico", SqlDbType.Bit);

			// As in modifica, every value here passes through database.CheckNull with the same
			// second argument. When adding a column, keep the insert and update paths in step.
			cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
cmd.Parameters["Progressivo"].Value = database.CheckNull(item.progressivo,"-1232356");
cmd.Parameters["Anno"].Value = database.CheckNull(item.anno,"-1232356");
cmd.Parameters["RagioneSociale"].Value = database.CheckNull(item.ragionesociale,"-1232356");
cmd.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo,"-1232356");
cmd.Parameters["Cap"].Value = database.CheckNull(item.cap,"-1232356");
cmd.Parameters["Citta"].Value = database.CheckNull(item.citta,"-1232356");
cmd.Parameters["CF"].Value = database.CheckNull(item.cf,"-1232356");
cmd.Parameters["PIVA"].Value = database.CheckNull(item.piva,"-1232356");
cmd.Parameters["Quantita1"].Value = database.CheckNull(item.quantita1,"-1232356");
cmd.Parameters["Descrizione1"].Value = database.CheckNull(item.descrizione1,"-1232356");
cmd.Parameters["Prezzo1"].Value = database.CheckNull(item.prezzo1,"-1232356");
cmd.Parameters["AliquotaIVA1"].Value = database.CheckNull(item.aliquotaiva1,"-1232356");
cmd.Parameters["Quantita2"].Value = database.CheckNull(item.quantita2,"-1232356");
cmd.Parameters["Descrizione2"].Value = database.CheckNull(item.descrizione2,"-1232356");
cmd.Parameters["Prezzo2"].Value = database.CheckNull(item.prezzo2,"-1232356");
cmd.Parameters["AliquotaIVA2"].Value = database.CheckNull(item.aliquotaiva2,"-1232356");
cmd.Parameters["Quantita3"].Value = database.CheckNull(item.quantita3,"-1232356");
cmd.Parameters["Descrizione3"].Value = database.CheckNull(item.descrizione3,"-1232356");
cmd.Parameters["Prezzo3"].Value = database.CheckNull(item.prezzo3,"-1232356");
cmd.Parameters["AliquotaIVA3"].Value = database.CheckNull(item.aliquotaiva3,"-1232356");
cmd.Parameters["Quantita4"].Value = database.CheckNull(item.quantita4,"-1232356");
cmd.Parameters["Descrizione4"].Value = database.CheckNull(item.descrizione4,"-1232356");
cmd.Parameters["Prezzo4"].Value = database.CheckNull(item.prezzo4,"-1232356");
cmd.Parameters["AliquotaIVA4"].Value = database.CheckNull(item.aliquotaiva4,"-1232356");
cmd.Parameters["Quantita5"].Value = database.CheckNull(item.quantita5,"-1232356");
cmd.Parameters["Descrizione5"].Value = database.CheckNull(item.descrizione5,"-1232356");
cmd.Parameters["Prezzo5"].Value = database.CheckNull(item.prezzo5,"-1232356");
cmd.Parameters["AliquotaIVA5"].Value = database.CheckNull(item.aliquotaiva5,"-1232356");
cmd.Parameters["TotaleImponibile"].Value = database.CheckNull(item.totaleimponibile,"-1232356");
cmd.Parameters["TotaleIVA"].Value = database.CheckNull(item.totaleiva,"-1232356");
cmd.Parameters["PercRitAcconto"].Value = database.CheckNull(item.percritacconto,"-1232356");
cmd.Parameters["TotaleRitAcconto"].Value = database.CheckNull(item.totaleritacconto,"-1232356");
cmd.Parameters["TotaleFattura"].Value = database.CheckNull(item.totalefattura,"-1232356");
// The saving user is taken from Global.CodiceMedicoLogin, not from item and not through CheckNull,
// so every insert records whoever is logged in at that moment.
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["NominativoMedico"].Value = database.CheckNull(item.nominativomedico,"-1232356");
cmd.Parameters["IndirizzoFatturazione"].Value = database.CheckNull(item.indirizzofatturazione,"-1232356");
cmd.Parameters["CapFatturazione"].Value = database.CheckNull(item.capfatturazione,"-1232356");
cmd.Parameters["CittaFatturazione"].Value = database.CheckNull(item.cittafatturazione,"-1232356");
cmd.Parameters["CFFatturazione"].Value = database.CheckNull(item.cffatturazione,"-1232356");
cmd.Parameters["PIVAFatturazione"].Value = database.CheckNull(item.pivafatturazione,"-1232356");
cmd.Parameters["TipoOperazione"].Value = database.CheckNull(item.tipooperazione,"-1232356");
cmd.Parameters["TipoSpesa"].Value = database.CheckNull(item.tipospesa,"-1232356");
cmd.Parameters["ProtocolloSAC"].Value = database.CheckNull(item.protocollosac,"-1232356");
cmd.Parameters["DataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza,"-1232356");
cmd.Parameters["Opzionale1"].Value = database.CheckNull(item.opzionale1,"-1232356");
cmd.Parameters["Opzionale2"].Value = database.CheckNull(item.opzionale2,"-1232356");
cmd.Parameters["Opzionale3"].Value = database.CheckNull(item.opzionale3,"-1232356");
cmd.Parameters["Bollo"].Value = database.CheckNull(item.bollo,"-1232356");
cmd.Parameters["Telematico"].Value = database.CheckNull(item.telematico,"-1232356");
			// Success means a non-zero return from database.Execute; base_Salva passes this bool
			// straight back to its caller.
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// Overwrites every column except UID on the row whose UID equals item.uid, using the same
		/// parameter set as inserisci. It is called from base_Salva only after base_getItem found
		/// that row. It returns false when database.Execute returns 0.
		/// </summary>
		private bool modifica(dati_Fatture item)
		{
			// UID appears only in the WHERE clause, so this statement cannot change an item's
			// identity. Both TIME_UPDATE and TIME_SINC are reset to GETDATE() on every update.
			SqlCommand cmd = new SqlCommand(@"update [Fatture] SET 
				[Codice] = @Codice, [Data] = @Data, [Progressivo] = @Progressivo, [Anno] = @Anno, [RagioneSociale] = @RagioneSociale, [Indirizzo] = @Indirizzo, [Cap] = @Cap, [Citta] = @Citta, [CF] = @CF, [PIVA] = @PIVA, [Quantita1] = @Quantita1, [Descrizione1] = @Descrizione1, [Prezzo1] = @Prezzo1, [AliquotaIVA1] = @AliquotaIVA1, [Quantita2] = @Quantita2, [Descrizione2] = @Descrizione2, [Prezzo2] = @Prezzo2, [AliquotaIVA2] = @AliquotaIVA2, [Quantita3] = @Quantita3, [Descrizione3] = @Descrizione3, [Prezzo3] = @Prezzo3, [AliquotaIVA3] = @AliquotaIVA3, [Quantita4] = @Quantita4, [Descrizione4] = @Descrizione4, [Prezzo4] = @Prezzo4, [AliquotaIVA4] = @AliquotaIVA4, [Quantita5] = @Quantita5, [Descrizione5] = @Descrizione5, [Prezzo5] = @Prezzo5, [AliquotaIVA5] = @AliquotaIVA5, [TotaleImponibile] = @TotaleImponibile, [TotaleIVA] = @TotaleIVA, [PercRitAcconto] = @PercRitAcconto, [TotaleRitAcconto] = @TotaleRitAcconto, [TotaleFattura] = @TotaleFattura, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [NominativoMedico] = @NominativoMedico, [IndirizzoFatturazione] = @IndirizzoFatturazione, [CapFatturazione] = @CapFatturazione, [CittaFatturazione] = @CittaFatturazione, [CFFatturazione] = @CFFatturazione, [PIVAFatturazione] = @PIVAFatturazione, [TipoOperazione] = @TipoOperazione, [TipoSpesa] = @TipoSpesa, [ProtocolloSAC] = @ProtocolloSAC, [DataAccoglienza] = @DataAccoglienza, [Opzionale1] = @Opzionale1, [Opzionale2] = @Opzionale2, [Opzionale3] = @Opzionale3, [Bollo] = @Bollo, [Telematico] = @Telematico, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
			// This declaration list has to stay identical to the one in inserisci. Otherwise a
			// value could be typed or sized differently depending on whether the row was new or
			// already existed.
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier);
cmd.Parameters.Add("Codice", SqlDbType.VarChar,16);
cmd.Parameters.Add("Data", SqlDbType.DateTime);
cmd.Parameters.Add("Progressivo", SqlDbType.Int);
cmd.Parameters.Add("Anno", SqlDbType.Int);
cmd.Parameters.Add("RagioneSociale", SqlDbType.VarChar,255);
cmd.Parameters.Add("Indirizzo", SqlDbType.VarChar,255);
cmd.Parameters.Add("Cap", SqlDbType.VarChar,6);
cmd.Parameters.Add("Citta", SqlDbType.VarChar,6);
cmd.Parameters.Add("CF", SqlDbType.VarChar,16);
cmd.Parameters.Add("PIVA", SqlDbType.VarChar,11);
cmd.Parameters.Add("Quantita1", SqlDbType.Int);
cmd.Parameters.Add("Descrizione1", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo1", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA1", SqlDbType.Float);
cmd.Parameters.Add("Quantita2", SqlDbType.Int);
cmd.Parameters.Add("Descrizione2", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo2", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA2", SqlDbType.Float);
cmd.Parameters.Add("Quantita3", SqlDbType.Int);
cmd.Parameters.Add("Descrizione3", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo3", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA3", SqlDbType.Float);
cmd.Parameters.Add("Quantita4", SqlDbType.Int);
cmd.Parameters.Add("Descrizione4", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo4", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA4", SqlDbType.Float);
cmd.Parameters.Add("Quantita5", SqlDbType.Int);
cmd.Parameters.Add("Descrizione5", SqlDbType.VarChar,int.MaxValue);
cmd.Parameters.Add("Prezzo5", SqlDbType.Float);
cmd.Parameters.Add("AliquotaIVA5", SqlDbType.Float);
cmd.Parameters.Add("TotaleImponibile", SqlDbType.Float);
cmd.Parameters.Add("TotaleIVA", SqlDbType.Float);
cmd.Parameters.Add("PercRitAcconto", SqlDbType.Float);
cmd.Parameters.Add("TotaleRitAcconto", SqlDbType.Float);
cmd.Parameters.Add("TotaleFattura", SqlDbType.Float);
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar,6);
cmd.Parameters.Add("NominativoMedico", SqlDbType.VarChar,255);
cmd.Parameters.Add("IndirizzoFatturazione", SqlDbType.VarChar,255);
cmd.Parameters.Add("CapFatturazione", SqlDbType.VarChar,6);
cmd.Parameters.Add("CittaFatturazione", SqlDbType.VarChar,255);
cmd.Parameters.Add("CFFatturazione", SqlDbType.VarChar,16);
cmd.Parameters.Add("PIVAFatturazione", SqlDbType.VarChar,11);
cmd.Parameters.Add("TipoOperazione", SqlDbType.VarChar,2);
cmd.Parameters.Add("TipoSpesa", SqlDbType.VarChar,2);
cmd.Parameters.Add("ProtocolloSAC", SqlDbType.VarChar,20);
cmd.Parameters.Add("DataAccoglienza", SqlDbType.DateTime);
cmd.Parameters.Add("Opzionale1", SqlDbType.VarChar,255);
cmd.Parameters.Add("Opzionale2", SqlDbType.VarChar,255);
cmd.Parameters.Add("Opzionale3", SqlDbType.VarChar,255);
cmd.Parameters.Add("Bollo", SqlDbType.Bit);
cmd.Parameters.Add("Telematico", SqlDbType.Bit);

			// As in inserisci, values go through database.CheckNull.
			cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
cmd.Parameters["Progressivo"].Value = database.CheckNull(item.progressivo,"-1232356");
cmd.Parameters["Anno"].Value = database.CheckNull(item.anno,"-1232356");
cmd.Parameters["RagioneSociale"].Value = database.CheckNull(item.ragionesociale,"-1232356");
cmd.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo,"-1232356");
cmd.Parameters["Cap"].Value = database.CheckNull(item.cap,"-1232356");
cmd.Parameters["Citta"].Value = database.CheckNull(item.citta,"-1232356");
cmd.Parameters["CF"].Value = database.CheckNull(item.cf,"-1232356");
cmd.Parameters["PIVA"].Value = database.CheckNull(item.piva,"-1232356");
cmd.Parameters["Quantita1"].Value = database.CheckNull(item.quantita1,"-1232356");
cmd.Parameters["Descrizione1"].Value = database.CheckNull(item.descrizione1,"-1232356");
cmd.Parameters["Prezzo1"].Value = database.CheckNull(item.prezzo1,"-1232356");
cmd.Parameters["AliquotaIVA1"].Value = database.CheckNull(item.aliquotaiva1,"-1232356");
cmd.Parameters["Quantita2"].Value = database.CheckNull(item.quantita2,"-1232356");
cmd.Parameters["Descrizione2"].Value = database.CheckNull(item.descrizione2,"-1232356");
cmd.Parameters["Prezzo2"].Value = database.CheckNull(item.prezzo2,"-1232356");
cmd.Parameters["AliquotaIVA2"].Value = database.CheckNull(item.aliquotaiva2,"-1232356");
cmd.Parameters["Quantita3"].Value = database.CheckNull(item.quantita3,"-1232356");
cmd.Parameters["Descrizione3"].Value = database.CheckNull(item.descrizione3,"-1232356");
cmd.Parameters["Prezzo3"].Value = database.CheckNull(item.prezzo3,"-1232356");
cmd.Parameters["AliquotaIVA3"].Value = database.CheckNull(item.aliquotaiva3,"-1232356");
cmd.Parameters["Quantita4"].Value = database.CheckNull(item.quantita4,"-1232356");
cmd.Parameters["Descrizione4"].Value = database.CheckNull(item.descrizione4,"-1232356");
cmd.Parameters["Prezzo4"].Value = database.CheckNull(item.prezzo4,"-1232356");
cmd.Parameters["AliquotaIVA4"].Value = database.CheckNull(item.aliquotaiva4,"-1232356");
cmd.Parameters["Quantita5"].Value = database.CheckNull(item.quantita5,"-1232356");
cmd.Parameters["Descrizione5"].Value = database.CheckNull(item.descrizione5,"-1232356");
cmd.Parameters["Prezzo5"].Value = database.CheckNull(item.prezzo5,"-1232356");
cmd.Parameters["AliquotaIVA5"].Value = database.CheckNull(item.aliquotaiva5,"-1232356");
cmd.Parameters["TotaleImponibile"].Value = database.CheckNull(item.totaleimponibile,"-1232356");
cmd.Parameters["TotaleIVA"].Value = database.CheckNull(item.totaleiva,"-1232356");
cmd.Parameters["PercRitAcconto"].Value = database.CheckNull(item.percritacconto,"-1232356");
cmd.Parameters["TotaleRitAcconto"].Value = database.CheckNull(item.totaleritacconto,"-1232356");
cmd.Parameters["TotaleFattura"].Value = database.CheckNull(item.totalefattura,"-1232356");
// As on insert, the user comes from the current login, so an update replaces the recorded user
// with whoever saves now.
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["NominativoMedico"].Value = database.CheckNull(item.nominativomedico,"-1232356");
cmd.Parameters["IndirizzoFatturazione"].Value = database.CheckNull(item.indirizzofatturazione,"-1232356");
cmd.Parameters["CapFatturazione"].Value = database.CheckNull(item.capfatturazione,"-1232356");
cmd.Parameters["CittaFatturazione"].Value = database.CheckNull(item.cittafatturazione,"-1232356");
cmd.Parameters["CFFatturazione"].Value = database.CheckNull(item.cffatturazione,"-1232356");
cmd.Parameters["PIVAFatturazione"].Value = database.CheckNull(item.pivafatturazione,"-1232356");
cmd.Parameters["TipoOperazione"].Value = database.CheckNull(item.tipooperazione,"-1232356");
cmd.Parameters["TipoSpesa"].Value = database.CheckNull(item.tipospesa,"-1232356");
cmd.Parameters["ProtocolloSAC"].Value = database.CheckNull(item.protocollosac,"-1232356");
cmd.Parameters["DataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza,"-1232356");
cmd.Parameters["Opzionale1"].Value = database.CheckNull(item.opzionale1,"-1232356");
cmd.Parameters["Opzionale2"].Value = database.CheckNull(item.opzionale2,"-1232356");
cmd.Parameters["Opzionale3"].Value = database.CheckNull(item.opzionale3,"-1232356");
cmd.Parameters["Bollo"].Value = database.CheckNull(item.bollo,"-1232356");
cmd.Parameters["Telematico"].Value = database.CheckNull(item.telematico,"-1232356");
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// Builds a dati_Fatture from one row, reading each column by name, so the column order of
		/// SELECT * does not matter, but every named column must exist or the indexer throws.
		/// Non-text columns are checked against DBNull and, when NULL, keep whatever a new
		/// dati_Fatture holds. Text columns are read with ToString, and DBNull.ToString() returns
		/// an empty string, so a NULL text column comes back as "" rather than null.
		/// </summary>
		private dati_Fatture drToDataField(DataRow dr)
		{
			dati_Fatture item = new dati_Fatture();
			// The UID value is turned into text and parsed back with Guid.Parse.
			if (dr["UID"] != DBNull.Value)
			{
				item.uid = Guid.Parse(dr["UID"].ToString());
			}
			// Codice has no DBNull check. A NULL Codice becomes "", and base_getList treats "" as
			// no filter if that value is passed back as a search term.
			item.codice = dr["Codice"].ToString();
			if (dr["Data"] != DBNull.Value)
			{
				// Convert.ToDateTime on a datetime column returns the stored DateTime value
				// unchanged.
				item.data = Convert.ToDateTime(dr["Data"]);
			}
			if (dr["Progressivo"] != DBNull.Value)
			{
				// Progressivo and Anno are read as int, matching the Int parameters of the write
				// paths.
				item.progressivo = Convert.ToInt32(dr["Progressivo"]);
			}
			if (dr["Anno"] != DBNull.Value)
			{
				item.anno = Convert.ToInt32(dr["Anno"]);
			}
			item.ragionesociale = dr["RagioneSociale"].ToString();
			item.indirizzo = dr["Indirizzo"].ToString();
			item.cap = dr["Cap"].ToString();
			item.citta = dr["Citta"].ToString();
			item.cf = dr["CF"].ToString();
			item.piva = dr["PIVA"].ToString();
			// Quantita columns map to int, and Prezzo and AliquotaIVA columns map to double. The
			// numeric suffixes line up with the same-numbered parameters in inserisci and
			// modifica.
			if (dr["Quantita1"] != DBNull.Value)
			{
				item.quantita1 = Convert.ToInt32(dr["Quantita1"]);
			}
			item.descrizione1 = dr["Descrizione1"].ToString();
			if (dr["Prezzo1"] != DBNull.Value)
			{
				item.prezzo1 = Convert.ToDouble(dr["Prezzo1"]);
			}
			if (dr["AliquotaIVA1"] != DBNull.Value)
			{
				item.aliquotaiva1 = Convert.ToDouble(dr["AliquotaIVA1"]);
			}
			if (dr["Quantita2"] != DBNull.Value)
			{
				item.quantita2 = Convert.ToInt32(dr["Quantita2"]);
			}
			item.descrizione2 = dr["Descrizione2"].ToString();
			if (dr["Prezzo2"] != DBNull.Value)
			{
				item.prezzo2 = Convert.ToDouble(dr["Prezzo2"]);
			}
			if (dr["AliquotaIVA2"] != DBNull.Value)
			{
				item.aliquotaiva2 = Convert.ToDouble(dr["AliquotaIVA2"]);
			}
			if (dr["Quantita3"] != DBNull.Value)
			{
				item.quantita3 = Convert.ToInt32(dr["Quantita3"]);
			}
			item.descrizione3 = dr["Descrizione3"].ToString();
			if (dr["Prezzo3"] != DBNull.Value)
			{
				item.prezzo3 = Convert.ToDouble(dr["Prezzo3"]);
			}
			if (dr["AliquotaIVA3"] != DBNull.Value)
			{
				item.aliquotaiva3 = Convert.ToDouble(dr["AliquotaIVA3"]);
			}
			if (dr["Quantita4"] != DBNull.Value)
			{
				item.quantita4 = Convert.ToInt32(dr["Quantita4"]);
			}
			item.descrizione4 = dr["Descrizione4"].ToString();
			if (dr["Prezzo4"] != DBNull.Value)
			{
				item.prezzo4 = Convert.ToDouble(dr["Prezzo4"]);
			}
			if (dr["AliquotaIVA4"] != DBNull.Value)
			{
				item.aliquotaiva4 = Convert.ToDouble(dr["AliquotaIVA4"]);
			}
			if (dr["Quantita5"] != DBNull.Value)
			{
				item.quantita5 = Convert.ToInt32(dr["Quantita5"]);
			}
			item.descrizione5 = dr["Descrizione5"].ToString();
			if (dr["Prezzo5"] != DBNull.Value)
			{
				item.prezzo5 = Convert.ToDouble(dr["Prezzo5"]);
			}
			if (dr["AliquotaIVA5"] != DBNull.Value)
			{
				item.aliquotaiva5 = Convert.ToDouble(dr["AliquotaIVA5"]);
			}
			// Totals are read exactly as stored. No method here recomputes TotaleImponibile,
			// TotaleIVA, TotaleRitAcconto or TotaleFattura from the line values, on read or on
			// save.
			if (dr["TotaleImponibile"] != DBNull.Value)
			{
				item.totaleimponibile = Convert.ToDouble(dr["TotaleImponibile"]);
			}
			if (dr["TotaleIVA"] != DBNull.Value)
			{
				item.totaleiva = Convert.ToDouble(dr["TotaleIVA"]);
			}
			if (dr["PercRitAcconto"] != DBNull.Value)
			{
				item.percritacconto = Convert.ToDouble(dr["PercRitAcconto"]);
			}
			if (dr["TotaleRitAcconto"] != DBNull.Value)
			{
				item.totaleritacconto = Convert.ToDouble(dr["TotaleRitAcconto"]);
			}
			if (dr["TotaleFattura"] != DBNull.Value)
			{
				item.totalefattura = Convert.ToDouble(dr["TotaleFattura"]);
			}
			// The billing-address fields are plain text and, like the other text columns, a NULL
			// among them comes back as "".
			item.nominativomedico = dr["NominativoMedico"].ToString();
			item.indirizzofatturazione = dr["IndirizzoFatturazione"].ToString();
			item.capfatturazione = dr["CapFatturazione"].ToString();
			item.cittafatturazione = dr["CittaFatturazione"].ToString();
			item.cffatturazione = dr["CFFatturazione"].ToString();
			item.pivafatturazione = dr["PIVAFatturazione"].ToString();
			item.tipooperazione = dr["TipoOperazione"].ToString();
			item.tipospesa = dr["TipoSpesa"].ToString();
			item.protocollosac = dr["ProtocolloSAC"].ToString();
			// DataAccoglienza is the second nullable date; a NULL leaves the default of a new
			// dati_Fatture.
			if (dr["DataAccoglienza"] != DBNull.Value)
			{
				item.dataaccoglienza = Convert.ToDateTime(dr["DataAccoglienza"]);
			}
			item.opzionale1 = dr["Opzionale1"].ToString();
			item.opzionale2 = dr["Opzionale2"].ToString();
			item.opzionale3 = dr["Opzionale3"].ToString();
			// Bollo and Telematico are Bit columns read as bool; a NULL leaves the default rather
			// than becoming false explicitly.
			if (dr["Bollo"] != DBNull.Value)
			{
				item.bollo = Convert.ToBoolean(dr["Bollo"]);
			}
			if (dr["Telematico"] != DBNull.Value)
			{
				item.telematico = Convert.ToBoolean(dr["Telematico"]);
			}
			// Columns TIME_UPDATE, USER_UPDATE and TIME_SINC are written by the save paths but
			// never copied onto the returned item.
			return item;
		}

		/// <summary>
		/// Save entry point. It returns false without touching the database when item.IsValid() is
		/// false. Otherwise it calls base_getItem(item.uid): null leads to inserisci, anything else
		/// leads to modifica. Example: a new item with a fresh Guid finds no row and is inserted;
		/// saving the same item again finds the row and updates it.
		/// </summary>
		protected bool base_Salva(dati_Fatture item)
		{
			// Validation runs before any command, so an invalid item causes no database round trip
			// at all.
			if (!item.IsValid())
				return false;
			// Existence is decided by UID alone. A second row with the same Codice, Progressivo or
			// Anno is not detected here. The lookup maps the whole row only to test for null.
			if (base_getItem(item.uid) == null)
			{
				// Both branches return the write method's bool, so a false result can mean either
				// failed validation or a zero return from database.Execute.
				return inserisci(item);
			}
			else
			{
				return modifica(item);
			}
		}

}
