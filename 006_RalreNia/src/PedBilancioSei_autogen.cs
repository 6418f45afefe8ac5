/*
 * Reads and writes rows of the PedBilancioSei SQL Server table through parameterized SqlCommand
 * objects that the shared database helper runs. PedBilancioSeiBase gives subclasses protected
 * operations to delete, fetch by UID, list by Codice and save. Save first checks the item with
 * IsValid, then looks the UID up to choose between the private insert and update. Every read goes
 * through drToDataField, which maps one DataRow onto a dati_PedBilancioSei.
 * dati_PedBilancioSeiBase carries one property per column the insert names, except the timestamp
 * and user columns, plus a check that rejects a record with an empty code or any zero integer
 * field.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using eu.welritia.suite.framework;


/// <summary>
/// Data-access base that holds no state of its own: each method builds a fresh SqlCommand and hands
/// it to database. Subclasses reach the table only through the protected base_ methods, because
/// insert, update and row mapping are private.
/// </summary>
public abstract class PedBilancioSeiBase
{
		/// <summary>
		/// Removes the row whose primary key matches uid. Returns true whenever database.Execute
		/// gives back anything other than zero.
		/// </summary>
		protected bool base_elimina(Guid uid)
		{
			SqlCommand c = new SqlCommand(@"delete from [PedBilancioSei] 
				WHERE [UID] = @UID");
				// The parameter name is added without the @ prefix, and SqlClient still binds it
				// to @UID in the command text.
				c.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
				c.Parameters["UID"].Value = uid;

				return database.Execute(ref c) != 0;
		}


		/// <summary>
		/// Returns the mapped row for uid, or null when no row matches. base_Salva relies on that
		/// null to decide between insert and update.
		/// </summary>
		protected dati_PedBilancioSei base_getItem(Guid uid)
		{
			SqlCommand c = new SqlCommand(@"select * from [PedBilancioSei] 
				WHERE [UID] = @UID");
				c.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
				c.Parameters["UID"].Value = uid;

				DataTable dt = database.getDataTableFromCmd(ref c);

				dati_PedBilancioSei item = null;
				// Only the first row is mapped, so if several rows ever share a UID, the rest are
				// ignored.
				if (dt.Rows.Count > 0)
				{
					item = drToDataField(dt.Rows[0]);
				}

				return item;
		}



		/// <summary>
		/// Returns every stored row, optionally narrowed to one Codice, as a new list that is never
		/// null and is empty when nothing matches.
		/// </summary>
		protected System.Collections.Generic.List<dati_PedBilancioSei> base_getList(string codice)
		{
			// WHERE 1=1 is always true and lets optional conditions be appended with a leading AND
			// without tracking whether a WHERE already exists.
			SqlCommand c = new SqlCommand(@"select * from [PedBilancioSei] 
				WHERE 1=1 ");

				// null, "" and "-1" all mean no filter. For example, base_getList("-1") returns
				// the whole table, while base_getList("A1") returns only rows whose Codice is A1.
				if(codice != null && (codice.ToString() != "" && codice.ToString() != "-1") )
				{
					// This is an exact match, not a substring one.
					// For example, "12" matches neither "A123" nor "9120".
					c.CommandText += " AND [PedBilancioSei].Codice = @codice";
					c.Parameters.Add("codice",  SqlDbType.VarChar, 16);
					c.Parameters["codice"].Value = codice;
				}


				// The query has no ORDER BY, so the list follows whatever order SQL Server
				// returns.
				DataTable dt = database.getDataTableFromCmd(ref c);

				System.Collections.Generic.List<dati_PedBilancioSei> items = new System.Collections.Generic.List<dati_PedBilancioSei>();
				foreach (DataRow dr in dt.Rows)
				{
					items.Add(drToDataField(dr));
				}

				return items;
		}

		
		/// <summary>
		/// Writes item as a new row. It is reached only from base_Salva, after validation and after
		/// the UID lookup found nothing.
		/// </summary>
		private bool inserisci(dati_PedBilancioSei item)
		{
			// TIME_UPDATE and TIME_SINC are both filled by the server's GETDATE() inside this
			// statement, so a new row starts with the two equal and the item supplies neither.
			SqlCommand c = new SqlCommand(@"insert into [PedBilancioSei] ([UID], [Codice], [DataComp], [AlimSpec], [Fluoro], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ElemRil], [SvilPsicMot], [SvilPsicMotNota], [Amici], [Mani], [AutoTrasp], [Annegamento], [Ustioni], [VaccDate], [PromAlimSana], [IgieneOrale], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [Cons1], [Cons2], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [FavoleAltaVoce], [Spazzolino], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @AlimSpec, @Fluoro, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ElemRil, @SvilPsicMot, @SvilPsicMotNota, @Amici, @Mani, @AutoTrasp, @Annegamento, @Ustioni, @VaccDate, @PromAlimSana, @IgieneOrale, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, @Cons1, @Cons2, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @FavoleAltaVoce, @Spazzolino, GETDATE())");


				// SqlClient binds parameters by name, so the order of these Add calls need not
				// follow the column list. Every @name in the text must still have a matching
				// parameter, or execution fails.
				c.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
				c.Parameters.Add("Codice", SqlDbType.VarChar, 16);
				c.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
				c.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
				c.Parameters.Add("Fluoro", SqlDbType.Int, 4);
				// For variable-length types SqlClient cuts an input value down to the declared
				// Size. A Peso text longer than 6 characters is therefore stored shortened rather
				// than rejected.
				c.Parameters.Add("Peso", SqlDbType.VarChar, 6);
				c.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
				c.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
				c.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
				c.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
				c.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
				c.Parameters.Add("EsamOb", SqlDbType.Int, 4);
				c.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
				c.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
				c.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("Amici", SqlDbType.Int, 4);
				c.Parameters.Add("Mani", SqlDbType.Int, 4);
				c.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
				c.Parameters.Add("Annegamento", SqlDbType.Int, 4);
				c.Parameters.Add("Ustioni", SqlDbType.Int, 4);
				c.Parameters.Add("VaccDate", SqlDbType.Int, 4);
				c.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
				c.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
				c.Parameters.Add("Conclusione", SqlDbType.Int, 4);
				c.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255);
				c.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
				c.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
				c.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("Cons1", SqlDbType.VarChar, 255);
				c.Parameters.Add("Cons2", SqlDbType.VarChar, 255);
				c.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
				c.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
				c.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
				c.Parameters.Add("FavoleAltaVoce", SqlDbType.Int, 4);
				c.Parameters.Add("Spazzolino", SqlDbType.Int, 4);

				// In this method every item value, including uid and the integers, passes through
				// database.CheckNull with the same second argument. modifica assigns uid, codice
				// and the integers directly instead.
				c.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
				c.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
				c.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
				c.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
				c.Parameters["Fluoro"].Value = database.CheckNull(item.fluoro, "-1232356");
				c.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
				c.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
				c.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
				c.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
				c.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
				c.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
				c.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
				c.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
				c.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
				c.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
				c.Parameters["Amici"].Value = database.CheckNull(item.amici, "-1232356");
				c.Parameters["Mani"].Value = database.CheckNull(item.mani, "-1232356");
				c.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
				c.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
				c.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
				c.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
				c.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
				c.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale, "-1232356");
				c.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
				c.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
				c.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
				c.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
				c.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
				c.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
				c.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
				c.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
				// The user column is stamped with Global.CodiceMedicoLogin at write time, not with
				// anything carried on the item, so the stored user is always the logged-in one.
				c.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				c.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
				c.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
				c.Parameters["FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356");
				c.Parameters["Spazzolino"].Value = database.CheckNull(item.spazzolino, "-1232356");

			// Reports success as a nonzero result from database.Execute; no exception handling
			// happens here.
			return database.Execute(ref c) != 0;
		}

		/// <summary>
		/// Overwrites every column of the row whose UID matches, so fields left at their defaults
		/// on the item replace stored values. Text values and the date go through CheckNull as in the
		/// insert; the others are assigned from the item as they are.
		/// </summary>
		private bool modifica(dati_PedBilancioSei item)
		{
			// UID appears only in the WHERE clause and never in SET, so an update cannot change a
			// row's key. Both TIME_UPDATE and TIME_SINC are reset to the server clock on every
			// save of an existing row.
			SqlCommand c = new SqlCommand(@"update [PedBilancioSei] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [AlimSpec] = @AlimSpec, [Fluoro] = @Fluoro, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [Amici] = @Amici, [Mani] = @Mani, [AutoTrasp] = @AutoTrasp, [Annegamento] = @Annegamento, [Ustioni] = @Ustioni, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [IgieneOrale] = @IgieneOrale, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, [Cons1] = @Cons1, [Cons2] = @Cons2, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [FavoleAltaVoce] = @FavoleAltaVoce, [Spazzolino] = @Spazzolino, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");


				c.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
				c.Parameters.Add("Codice", SqlDbType.VarChar, 16);
				c.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
				c.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
				c.Parameters.Add("Fluoro", SqlDbType.Int, 4);
				c.Parameters.Add("Peso", SqlDbType.VarChar, 6);
				c.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
				c.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
				c.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
				c.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
				c.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
				c.Parameters.Add("EsamOb", SqlDbType.Int, 4);
				c.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
				c.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
				c.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("Amici", SqlDbType.Int, 4);
				c.Parameters.Add("Mani", SqlDbType.Int, 4);
				c.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
				c.Parameters.Add("Annegamento", SqlDbType.Int, 4);
				c.Parameters.Add("Ustioni", SqlDbType.Int, 4);
				c.Parameters.Add("VaccDate", SqlDbType.Int, 4);
				c.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
				c.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
				c.Parameters.Add("Conclusione", SqlDbType.Int, 4);
				c.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255);
				c.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
				c.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
				c.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
				c.Parameters.Add("Cons1", SqlDbType.VarChar, 255);
				c.Parameters.Add("Cons2", SqlDbType.VarChar, 255);
				c.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
				c.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
				c.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
				c.Parameters.Add("FavoleAltaVoce", SqlDbType.Int, 4);
				c.Parameters.Add("Spazzolino", SqlDbType.Int, 4);

				// uid and codice go in without CheckNull, unlike the insert path; base_Salva has
				// already rejected an empty codice before this runs.
				c.Parameters["UID"].Value = item.uid;
				c.Parameters["Codice"].Value = item.codice;
				c.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
				c.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
				// Integer fields are assigned as they are. Validation has ensured none is zero,
				// but any other value, negatives included, is written unchanged.
				c.Parameters["Fluoro"].Value = item.fluoro;
				c.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
				c.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
				c.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
				c.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
				c.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
				c.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
				c.Parameters["EsamOb"].Value = item.esamob;
				c.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
				c.Parameters["SvilPsicMot"].Value = item.svilpsicmot;
				c.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
				c.Parameters["Amici"].Value = item.amici;
				c.Parameters["Mani"].Value = item.mani;
				c.Parameters["AutoTrasp"].Value = item.autotrasp;
				c.Parameters["Annegamento"].Value = item.annegamento;
				c.Parameters["Ustioni"].Value = item.ustioni;
				c.Parameters["VaccDate"].Value = item.vaccdate;
				c.Parameters["PromAlimSana"].Value = item.promalimsana;
				c.Parameters["IgieneOrale"].Value = item.igieneorale;
				c.Parameters["Conclusione"].Value = item.conclusione;
				c.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
				c.Parameters["Ricoveri"].Value = item.ricoveri;
				c.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
				c.Parameters["PrSoccorso"].Value = item.prsoccorso;
				c.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
				c.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
				c.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
				c.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				c.Parameters["FumoCasa"].Value = item.fumocasa;
				c.Parameters["PrevIncidenti"].Value = item.previncidenti;
				c.Parameters["FavoleAltaVoce"].Value = item.favolealtavoce;
				c.Parameters["Spazzolino"].Value = item.spazzolino;

			return database.Execute(ref c) != 0;
		}
	


		/// <summary>
		/// Builds a dati_PedBilancioSei from one row by column name, so the row must contain every
		/// column read here, or the indexer throws.
		/// </summary>
		private dati_PedBilancioSei drToDataField(DataRow dr)
		{
			dati_PedBilancioSei item = new dati_PedBilancioSei();
			// The UID value is turned into text and parsed back into a Guid. A NULL UID leaves uid
			// at Guid.Empty.
			if(dr["UID"] != System.DBNull.Value)
			{
				item.uid = Guid.Parse(dr["UID"].ToString());
			}
				// DBNull.ToString() returns an empty string, so a NULL text column such as Codice
				// comes back as "" and never as null.
				item.codice=dr["Codice"].ToString();
			// A NULL DataComp leaves datacomp at DateTime.MinValue, because the property is a
			// non-nullable DateTime.
			if(dr["DataComp"] != System.DBNull.Value)
			{
				item.datacomp=Convert.ToDateTime(dr["DataComp"]);
			}
				item.alimspec=dr["AlimSpec"].ToString();
			// A NULL integer column leaves the property at 0. For example, a row saved with Fluoro
			// NULL loads with fluoro 0, and base_IsValid then fails until fluoro is set.
			if(dr["Fluoro"] != System.DBNull.Value)
			{
				item.fluoro=Convert.ToInt32(dr["Fluoro"]);
			}
				item.peso=dr["Peso"].ToString();
				item.percpeso=dr["PercPeso"].ToString();
				item.lunghezza=dr["Lunghezza"].ToString();
				item.perclunghezza=dr["PercLunghezza"].ToString();
				item.circcranica=dr["CircCranica"].ToString();
				item.perccirccranica=dr["PercCircCranica"].ToString();
			if(dr["EsamOb"] != System.DBNull.Value)
			{
				item.esamob=Convert.ToInt32(dr["EsamOb"]);
			}
				item.elemril=dr["ElemRil"].ToString();
			if(dr["SvilPsicMot"] != System.DBNull.Value)
			{
				item.svilpsicmot=Convert.ToInt32(dr["SvilPsicMot"]);
			}
				item.svilpsicmotnota=dr["SvilPsicMotNota"].ToString();
			if(dr["Amici"] != System.DBNull.Value)
			{
				item.amici=Convert.ToInt32(dr["Amici"]);
			}
			if(dr["Mani"] != System.DBNull.Value)
			{
				item.mani=Convert.ToInt32(dr["Mani"]);
			}
			if(dr["AutoTrasp"] != System.DBNull.Value)
			{
				item.autotrasp=Convert.ToInt32(dr["AutoTrasp"]);
			}
			if(dr["Annegamento"] != System.DBNull.Value)
			{
				item.annegamento=Convert.ToInt32(dr["Annegamento"]);
			}
			if(dr["Ustioni"] != System.DBNull.Value)
			{
				item.ustioni=Convert.ToInt32(dr["Ustioni"]);
			}
			if(dr["VaccDate"] != System.DBNull.Value)
			{
				item.vaccdate=Convert.ToInt32(dr["VaccDate"]);
			}
			if(dr["PromAlimSana"] != System.DBNull.Value)
			{
				item.promalimsana=Convert.ToInt32(dr["PromAlimSana"]);
			}
			if(dr["IgieneOrale"] != System.DBNull.Value)
			{
				item.igieneorale=Convert.ToInt32(dr["IgieneOrale"]);
			}
			if(dr["Conclusione"] != System.DBNull.Value)
			{
				item.conclusione=Convert.ToInt32(dr["Conclusione"]);
			}
				item.problemirilevanti=dr["ProblemiRilevanti"].ToString();
			if(dr["Ricoveri"] != System.DBNull.Value)
			{
				item.ricoveri=Convert.ToInt32(dr["Ricoveri"]);
			}
				item.ricoverinota=dr["RicoveriNota"].ToString();
			if(dr["PrSoccorso"] != System.DBNull.Value)
			{
				item.prsoccorso=Convert.ToInt32(dr["PrSoccorso"]);
			}
				item.prsoccorsonota=dr["PrSoccorsoNota"].ToString();
				item.cons1=dr["Cons1"].ToString();
				item.cons2=dr["Cons2"].ToString();
			if(dr["FumoCasa"] != System.DBNull.Value)
			{
				item.fumocasa=Convert.ToInt32(dr["FumoCasa"]);
			}
			if(dr["PrevIncidenti"] != System.DBNull.Value)
			{
				item.previncidenti=Convert.ToInt32(dr["PrevIncidenti"]);
			}
			if(dr["FavoleAltaVoce"] != System.DBNull.Value)
			{
				item.favolealtavoce=Convert.ToInt32(dr["FavoleAltaVoce"]);
			}
			if(dr["Spazzolino"] != System.DBNull.Value)
			{
				item.spazzolino=Convert.ToInt32(dr["Spazzolino"]);
			}
    		return item;
		}

		/// <summary>
		/// Saves item as an insert or an update. Returns false without touching the database when
		/// IsValid fails, and otherwise returns the write's result.
		/// </summary>
		protected bool base_Salva(dati_PedBilancioSei item)
		{
			// IsValid is declared on dati_PedBilancioSei; the checks it applies are defined there.
			if (!item.IsValid())
			{
				return false;
			}

			// The existence test costs one extra SELECT per save. For example, a uid that is not
			// yet stored gets a null from base_getItem and goes to inserisci, while saving the
			// same item again reaches modifica.
			if (base_getItem(item.uid) == null)
			{
				return this.inserisci(item);
			}			
			return this.modifica(item);
		}
}


/// <summary>
/// Plain record of one row's values. The mapper fills it from the database, and callers fill it
/// before base_Salva.
/// </summary>
public abstract class dati_PedBilancioSeiBase
{
		/// <summary>
		/// Every property is virtual, so a derived class can override any accessor. An unset
		/// property keeps its type's default: null for strings, 0 for ints, Guid.Empty for uid.
		/// </summary>
		public virtual Guid uid { get; set; }
		public virtual string codice { get; set; }
		/// <summary>
		/// Not nullable, so an absent date is DateTime.MinValue rather than null, and the
		/// validation below does not test it.
		/// </summary>
		public virtual System.DateTime datacomp { get; set; }
		public virtual string alimspec { get; set; }
		public virtual int fluoro { get; set; }
		public virtual string peso { get; set; }
		public virtual string percpeso { get; set; }
		public virtual string lunghezza { get; set; }
		public virtual string perclunghezza { get; set; }
		public virtual string circcranica { get; set; }
		public virtual string perccirccranica { get; set; }
		public virtual int esamob { get; set; }
		public virtual string elemril { get; set; }
		public virtual int svilpsicmot { get; set; }
		public virtual string svilpsicmotnota { get; set; }
		public virtual int amici { get; set; }
		public virtual int mani { get; set; }
		public virtual int autotrasp { get; set; }
		public virtual int annegamento { get; set; }
		public virtual int ustioni { get; set; }
		public virtual int vaccdate { get; set; }
		public virtual int promalimsana { get; set; }
		public virtual int igieneorale { get; set; }
		public virtual int conclusione { get; set; }
		public virtual string problemirilevanti { get; set; }
		public virtual int ricoveri { get; set; }
		public virtual string ricoverinota { get; set; }
		public virtual int prsoccorso { get; set; }
		public virtual string prsoccorsonota { get; set; }
		public virtual string cons1 { get; set; }
		public virtual string cons2 { get; set; }
		public virtual int fumocasa { get; set; }
		public virtual int previncidenti { get; set; }
		public virtual int favolealtavoce { get; set; }
		public virtual int spazzolino { get; set; }


		/// <summary>
		/// Returns false when codice is null or empty, or when any of the eighteen integer fields
		/// is 0, and true otherwise. The other text fields and datacomp are not checked.
		/// </summary>
		protected bool base_IsValid()
		{
			// Worked case: an item with codice "A1" and all eighteen integers set to 1 passes.
			// Setting spazzolino back to 0 makes the whole check return false, and base_Salva then
			// writes nothing.
			if(string.IsNullOrEmpty(System.Convert.ToString(this.uid))
				|| string.IsNullOrEmpty(System.Convert.ToString(this.codice))
				|| this.fluoro == 0
				|| this.esamob == 0
				|| this.svilpsicmot == 0
				|| this.amici == 0
				|| this.mani == 0
				|| this.autotrasp == 0
				|| this.annegamento == 0
				|| this.ustioni == 0
				|| this.vaccdate == 0
				|| this.promalimsana == 0
				|| this.igieneorale == 0
				|| this.conclusione == 0
				|| this.ricoveri == 0
				|| this.prsoccorso == 0
				|| this.fumocasa == 0
				|| this.previncidenti == 0
				|| this.favolealtavoce == 0
				|| this.spazzolino == 0
				) { return false; }

			return true;
		}
}
