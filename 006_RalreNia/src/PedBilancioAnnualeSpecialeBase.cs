/*
 * Stores and reads rows of the PedBilancioAnnualeSpeciale table through parameterized SQL Server
 * commands run by the shared database helper, turning each DataRow into a
 * dati_PedBilancioAnnualeSpeciale item and back. Reads by UID and lists filtered by Codice both
 * pass their rows through drToDataField. Saving first asks the item whether it is valid, then
 * looks its UID up: no row leads to an insert, a found row leads to an update, so the UID alone
 * decides which write runs. Both writes stamp the logged-in code into USER_UPDATE and let the
 * server set TIME_UPDATE and TIME_SINC. The second abstract class carries the record's fields as
 * virtual properties plus a base check that rejects an empty UID.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

    /// <summary>
    /// Abstract base whose protected base_ methods are the entry points for a derived class;
    /// insert, update and row mapping are private, so writes from outside reach the table only
    /// through base_Salva.
    /// </summary>
    public abstract class PedBilancioAnnualeSpecialeBase
    {
        /// <summary>
        /// Deletes by UID and returns true only when database.Execute returns a nonzero value, so
        /// deleting a UID that has no row gives false rather than an exception.
        /// </summary>
        protected bool base_elimina(Guid uid)
        {
            SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioAnnualeSpeciale] 
				WHERE [UID] = @UID");
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters["UID"].Value = uid;
            
            return (database.Execute(ref cmd) != 0);
        }

        /// <summary>
        /// Looks a record up by UID and returns it mapped through drToDataField, or null when no
        /// row matches; base_Salva relies on that null to choose between inserting and updating.
        /// </summary>
        protected dati_PedBilancioAnnualeSpeciale base_getItem(Guid uid)
        {
            SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioAnnualeSpeciale] 
				WHERE [UID] = @UID");
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters["UID"].Value = uid;
            DataTable t = database.getDataTableFromCmd(ref cmd);
			
            dati_PedBilancioAnnualeSpeciale item = null;
			
            // With no ORDER BY, if several rows shared a UID the one that comes back first is the
            // one used; an empty result leaves item null.
            if (t.Rows.Count > 0)
            {
                item = drToDataField(t.Rows[0]);
            }
			
            return item;
        }
		
        /// <summary>
        /// Returns all records with a given Codice, or every row of the table when codice is null,
        /// empty or "-1"; for example base_getList("-1") and base_getList(null) give the same
        /// unfiltered list.
        /// </summary>
        protected List<dati_PedBilancioAnnualeSpeciale> base_getList(string codice)
        {
            // The constant "1=1" condition lets the optional filter below be appended with AND
            // without checking whether a WHERE clause already exists.
            SqlCommand cmd = new SqlCommand( @"select * from [PedBilancioAnnualeSpeciale] 
				WHERE 1=1 ");		
			// All three checks must pass for the filter to be added; "-1" is treated the same as
			// no code at all.
			if(codice != null && codice.ToString()!="" && codice.ToString()!="-1")
			{
				// The code is bound as a parameter and must equal Codice: "12" finds neither "A123"
				// nor "0012".
				cmd.CommandText+=" AND [PedBilancioAnnualeSpeciale].Codice = @codice";
				// Declared with the same VarChar size of 16 that inserisci and modifica use for
				// the Codice column.
				cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
				cmd.Parameters["codice"].Value = codice;
			}

            // The list is created even when the table has no rows, so callers get an empty list,
            // never null.
            DataTable t = database.getDataTableFromCmd(ref cmd);
            List<dati_PedBilancioAnnualeSpeciale> l = new List<dati_PedBilancioAnnualeSpeciale>();

            foreach (DataRow dr in t.Rows)
            {
                l.Add(drToDataField(dr));
            }

            return l;

        }
		
        /// <summary>
        /// Inserts every column of the item as a new row and returns true when Execute returns
        /// nonzero; TIME_UPDATE and TIME_SINC both come from the server's GETDATE(), so the client
        /// clock plays no part.
        /// </summary>
        private bool inserisci(dati_PedBilancioAnnualeSpeciale item)
        {
			SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioAnnualeSpeciale] ([UID], [Codice], [Anno], [DataCompilazione], [Patologia], [CentriSpecRiab], [ProblemiCliniciUno], [ProblemiCliniciDue], [ProblemiCliniciTre], [ProblemiCliniciQuattro], [ProblemiSocialiUno], [ProblemiSocialiDue], [ProblemiSocialiTre], [ProblemiSocialiQuattro], [OperatoriUno], [NomeOperatoriUno], [SedeOperatoriUno], [OperatoriDue], [NomeOperatoriDue], [SedeOperatoriDue], [OperatoriTre], [NomeOperatoriTre], [SedeOperatoriTre], [OperatoriQuattro], [NomeOperatoriQuattro], [SedeOperatoriQuattro], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Anno, @DataCompilazione, @Patologia, @CentriSpecRiab, @ProblemiCliniciUno, @ProblemiCliniciDue, @ProblemiCliniciTre, @ProblemiCliniciQuattro, @ProblemiSocialiUno, @ProblemiSocialiDue, @ProblemiSocialiTre, @ProblemiSocialiQuattro, @OperatoriUno, @NomeOperatoriUno, @SedeOperatoriUno, @OperatoriDue, @NomeOperatoriDue, @SedeOperatoriDue, @OperatoriTre, @NomeOperatoriTre, @SedeOperatoriTre, @OperatoriQuattro, @NomeOperatoriQuattro, @SedeOperatoriQuattro, GETDATE(), @USER_UPDATE, GETDATE())");
            // Each parameter name must match a placeholder in the command text; the types and
            // sizes here are the same as in modifica, so a column change has to be made in both
            // lists.
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
            cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
            cmd.Parameters.Add("Patologia", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("CentriSpecRiab", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiCliniciUno", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciDue", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciTre", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciQuattro", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiSocialiUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriUno", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriDue", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriTre", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriQuattro", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			
            // In this method every value, including the value-typed uid, anno, datacompilazione
            // and the four Operatori counts, goes through database.CheckNull with the same second
            // argument, while modifica assigns those value-typed fields directly.
            cmd.Parameters["UID"].Value = database.CheckNull(item.uid, @"-1232356");
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, @"-1232356");
            cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, @"-1232356");
            cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, @"-1232356");
            cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, @"-1232356");
            cmd.Parameters["CentriSpecRiab"].Value = database.CheckNull(item.centrispecriab, @"-1232356");
            cmd.Parameters["ProblemiCliniciUno"].Value = database.CheckNull(item.problemicliniciuno, @"-1232356");
            cmd.Parameters["ProblemiCliniciDue"].Value = database.CheckNull(item.problemiclinicidue, @"-1232356");
            cmd.Parameters["ProblemiCliniciTre"].Value = database.CheckNull(item.problemiclinicitre, @"-1232356");
            cmd.Parameters["ProblemiCliniciQuattro"].Value = database.CheckNull(item.problemicliniciquattro, @"-1232356");
            cmd.Parameters["ProblemiSocialiUno"].Value = database.CheckNull(item.problemisocialiuno, @"-1232356");
            cmd.Parameters["ProblemiSocialiDue"].Value = database.CheckNull(item.problemisocialidue, @"-1232356");
            cmd.Parameters["ProblemiSocialiTre"].Value = database.CheckNull(item.problemisocialitre, @"-1232356");
            cmd.Parameters["ProblemiSocialiQuattro"].Value = database.CheckNull(item.problemisocialiquattro, @"-1232356");
            cmd.Parameters["OperatoriUno"].Value = database.CheckNull(item.operatoriuno, @"-1232356");
            cmd.Parameters["NomeOperatoriUno"].Value = database.CheckNull(item.nomeoperatoriuno, @"-1232356");
            cmd.Parameters["SedeOperatoriUno"].Value = database.CheckNull(item.sedeoperatoriuno, @"-1232356");
            cmd.Parameters["OperatoriDue"].Value = database.CheckNull(item.operatoridue, @"-1232356");
            cmd.Parameters["NomeOperatoriDue"].Value = database.CheckNull(item.nomeoperatoridue, @"-1232356");
            cmd.Parameters["SedeOperatoriDue"].Value = database.CheckNull(item.sedeoperatoridue, @"-1232356");
            cmd.Parameters["OperatoriTre"].Value = database.CheckNull(item.operatoritre, @"-1232356");
            cmd.Parameters["NomeOperatoriTre"].Value = database.CheckNull(item.nomeoperatoritre, @"-1232356");
            cmd.Parameters["SedeOperatoriTre"].Value = database.CheckNull(item.sedeoperatoritre, @"-1232356");
            cmd.Parameters["OperatoriQuattro"].Value = database.CheckNull(item.operatoriquattro, @"-1232356");
            cmd.Parameters["NomeOperatoriQuattro"].Value = database.CheckNull(item.nomeoperatoriquattro, @"-1232356");
            cmd.Parameters["SedeOperatoriQuattro"].Value = database.CheckNull(item.sedeoperatoriquattro, @"-1232356");
            // The user code comes from the global login and not from the item, so the row records
            // whoever is logged in at the moment of saving.
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;			
			
            return (database.Execute(ref cmd) != 0);
        }

        /// <summary>
        /// Overwrites every column except UID on the row with the item's UID and resets both
        /// timestamps to GETDATE(); returns false when Execute returns zero, as when no row has
        /// that UID.
        /// </summary>
        private bool modifica(dati_PedBilancioAnnualeSpeciale item)
        {
			SqlCommand cmd = new SqlCommand(@"update [PedBilancioAnnualeSpeciale] SET 
				[Codice] = @Codice, [Anno] = @Anno, [DataCompilazione] = @DataCompilazione, [Patologia] = @Patologia, [CentriSpecRiab] = @CentriSpecRiab, [ProblemiCliniciUno] = @ProblemiCliniciUno, [ProblemiCliniciDue] = @ProblemiCliniciDue, [ProblemiCliniciTre] = @ProblemiCliniciTre, [ProblemiCliniciQuattro] = @ProblemiCliniciQuattro, [ProblemiSocialiUno] = @ProblemiSocialiUno, [ProblemiSocialiDue] = @ProblemiSocialiDue, [ProblemiSocialiTre] = @ProblemiSocialiTre, [ProblemiSocialiQuattro] = @ProblemiSocialiQuattro, [OperatoriUno] = @OperatoriUno, [NomeOperatoriUno] = @NomeOperatoriUno, [SedeOperatoriUno] = @SedeOperatoriUno, [OperatoriDue] = @OperatoriDue, [NomeOperatoriDue] = @NomeOperatoriDue, [SedeOperatoriDue] = @SedeOperatoriDue, [OperatoriTre] = @OperatoriTre, [NomeOperatoriTre] = @NomeOperatoriTre, [SedeOperatoriTre] = @SedeOperatoriTre, [OperatoriQuattro] = @OperatoriQuattro, [NomeOperatoriQuattro] = @NomeOperatoriQuattro, [SedeOperatoriQuattro] = @SedeOperatoriQuattro, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
            cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
            cmd.Parameters.Add("Patologia", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("CentriSpecRiab", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiCliniciUno", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciDue", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciTre", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiCliniciQuattro", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ProblemiSocialiUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("ProblemiSocialiQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriUno", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriUno", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriDue", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriDue", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriTre", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriTre", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("OperatoriQuattro", SqlDbType.Int, 4);
            cmd.Parameters.Add("NomeOperatoriQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("SedeOperatoriQuattro", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			
            // UID, Anno, DataCompilazione and the four Operatori counts are value types and are
            // assigned without CheckNull; a field never set still has its default, so an unset
            // anno is written as 0.
            cmd.Parameters["UID"].Value = item.uid;
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, @"-1232356");
            cmd.Parameters["Anno"].Value = item.anno;
            cmd.Parameters["DataCompilazione"].Value = item.datacompilazione;
            cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, @"-1232356");
            cmd.Parameters["CentriSpecRiab"].Value = database.CheckNull(item.centrispecriab, @"-1232356");
            cmd.Parameters["ProblemiCliniciUno"].Value = database.CheckNull(item.problemicliniciuno, @"-1232356");
            cmd.Parameters["ProblemiCliniciDue"].Value = database.CheckNull(item.problemiclinicidue, @"-1232356");
            cmd.Parameters["ProblemiCliniciTre"].Value = database.CheckNull(item.problemiclinicitre, @"-1232356");
            cmd.Parameters["ProblemiCliniciQuattro"].Value = database.CheckNull(item.problemicliniciquattro, @"-1232356");
            cmd.Parameters["ProblemiSocialiUno"].Value = database.CheckNull(item.problemisocialiuno, @"-1232356");
            cmd.Parameters["ProblemiSocialiDue"].Value = database.CheckNull(item.problemisocialidue, @"-1232356");
            cmd.Parameters["ProblemiSocialiTre"].Value = database.CheckNull(item.problemisocialitre, @"-1232356");
            cmd.Parameters["ProblemiSocialiQuattro"].Value = database.CheckNull(item.problemisocialiquattro, @"-1232356");
            cmd.Parameters["OperatoriUno"].Value = item.operatoriuno;
            cmd.Parameters["NomeOperatoriUno"].Value = database.CheckNull(item.nomeoperatoriuno, @"-1232356");
            cmd.Parameters["SedeOperatoriUno"].Value = database.CheckNull(item.sedeoperatoriuno, @"-1232356");
            cmd.Parameters["OperatoriDue"].Value = item.operatoridue;
            cmd.Parameters["NomeOperatoriDue"].Value = database.CheckNull(item.nomeoperatoridue, @"-1232356");
            cmd.Parameters["SedeOperatoriDue"].Value = database.CheckNull(item.sedeoperatoridue, @"-1232356");
            cmd.Parameters["OperatoriTre"].Value = item.operatoritre;
            cmd.Parameters["NomeOperatoriTre"].Value = database.CheckNull(item.nomeoperatoritre, @"-1232356");
            cmd.Parameters["SedeOperatoriTre"].Value = database.CheckNull(item.sedeoperatoritre, @"-1232356");
            cmd.Parameters["OperatoriQuattro"].Value = item.operatoriquattro;
            cmd.Parameters["NomeOperatoriQuattro"].Value = database.CheckNull(item.nomeoperatoriquattro, @"-1232356");
            cmd.Parameters["SedeOperatoriQuattro"].Value = database.CheckNull(item.sedeoperatoriquattro, @"-1232356");
            // Overwritten on each update, so USER_UPDATE holds the most recent saver, not the
            // creator.
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;			
						
            return (database.Execute(ref cmd) != 0);
        }
		
        /// <summary>
        /// Builds an item from one row by reading each column by name, so the select * queries must
        /// return all of these columns, or the DataRow indexer throws ArgumentException.
        /// Value-typed fields are set only when the column is not DBNull and otherwise keep their
        /// defaults (Guid.Empty, 0, DateTime.MinValue); string fields use ToString(), which turns
        /// DBNull into an empty string, so mapped strings are never null.
        /// </summary>
        private dati_PedBilancioAnnualeSpeciale drToDataField(DataRow dr)
        {
            dati_PedBilancioAnnualeSpeciale item
                = new dati_PedBilancioAnnualeSpeciale();
			
            if (dr["UID"] != DBNull.Value)
            {
                // The column value is formatted as text and parsed back to a Guid; a NULL UID
                // leaves uid as Guid.Empty, which base_IsValid would then reject on a later save.
                item.uid = Guid.Parse(dr["UID"].ToString());
            }
            // A NULL Codice arrives here as "" rather than null, so a mapped item cannot be told
            // apart from one whose code was stored as an empty string.
            item.codice = dr["Codice"].ToString();
            if (dr["Anno"] != DBNull.Value)
            {
                item.anno = Convert.ToInt32(dr["Anno"]);
            }
            if (dr["DataCompilazione"] != DBNull.Value)
            {
                item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
            }
            item.patologia = dr["Patologia"].ToString();
            item.centrispecriab = dr["CentriSpecRiab"].ToString();
            item.problemicliniciuno = dr["ProblemiCliniciUno"].ToString();
            item.problemiclinicidue = dr["ProblemiCliniciDue"].ToString();
            item.problemiclinicitre = dr["ProblemiCliniciTre"].ToString();
            item.problemicliniciquattro = dr["ProblemiCliniciQuattro"].ToString();
            item.problemisocialiuno = dr["ProblemiSocialiUno"].ToString();
            item.problemisocialidue = dr["ProblemiSocialiDue"].ToString();
            item.problemisocialitre = dr["ProblemiSocialiTre"].ToString();
            item.problemisocialiquattro = dr["ProblemiSocialiQuattro"].ToString();
            // A NULL count leaves operatoriuno at 0, which modifica then writes back as 0 rather
            // than NULL when the item is saved again; the same holds for the other three counts
            // below.
            if (dr["OperatoriUno"] != DBNull.Value)
            {
                item.operatoriuno = Convert.ToInt32(dr["OperatoriUno"]);
            }
            item.nomeoperatoriuno = dr["NomeOperatoriUno"].ToString();
            item.sedeoperatoriuno = dr["SedeOperatoriUno"].ToString();
            if (dr["OperatoriDue"] != DBNull.Value)
            {
                item.operatoridue = Convert.ToInt32(dr["OperatoriDue"]);
            }
            item.nomeoperatoridue = dr["NomeOperatoriDue"].ToString();
            item.sedeoperatoridue = dr["SedeOperatoriDue"].ToString();
            if (dr["OperatoriTre"] != DBNull.Value)
            {
                item.operatoritre = Convert.ToInt32(dr["OperatoriTre"]);
            }
            item.nomeoperatoritre = dr["NomeOperatoriTre"].ToString();
            item.sedeoperatoritre = dr["SedeOperatoriTre"].ToString();
            if (dr["OperatoriQuattro"] != DBNull.Value)
            {
                item.operatoriquattro = Convert.ToInt32(dr["OperatoriQuattro"]);
            }
            item.nomeoperatoriquattro = dr["NomeOperatoriQuattro"].ToString();
            item.sedeoperatoriquattro = dr["SedeOperatoriQuattro"].ToString();
			
            return item;
        }
		
        /// <summary>
        /// Saves an item by inserting or updating it, returning false when validation fails or the
        /// write command returns zero; a null item throws at the IsValid call before any database
        /// work.
        /// </summary>
        protected bool base_Salva(dati_PedBilancioAnnualeSpeciale item)
        {
            // IsValid belongs to the derived data class; an invalid item returns false here before
            // any query is sent.
            if (!item.IsValid())
            {
                return false;
            }

            // One read decides the write: an item with a fresh Guid finds no row and goes to
            // inserisci; saving the same item again finds that row and goes to modifica.
            if (base_getItem(item.uid) == null)
            {
                return inserisci(item);
            }

            return modifica(item);
        }   
	}

    /// <summary>
    /// Holds one record's fields as virtual properties that a derived class may override;
    /// drToDataField fills them and inserisci and modifica read them.
    /// </summary>
    public abstract class dati_PedBilancioAnnualeSpecialeBase
    {
        /// <summary>
        /// The key for every lookup, update and delete; it starts as Guid.Empty until a value is
        /// assigned.
        /// </summary>
        public virtual Guid uid { get; set; }
		
        public virtual string codice { get; set; }
		
        /// <summary>
        /// Read from the Anno column only when it is not NULL; otherwise it stays 0.
        /// </summary>
        public virtual int anno { get; set; }
		
        public virtual DateTime datacompilazione { get; set; }
		
        public virtual string patologia { get; set; }
		
        public virtual string centrispecriab { get; set; }
		
        public virtual string problemicliniciuno { get; set; }
		
        public virtual string problemiclinicidue { get; set; }
		
        public virtual string problemiclinicitre { get; set; }
		
        public virtual string problemicliniciquattro { get; set; }
		
        public virtual string problemisocialiuno { get; set; }
		
        public virtual string problemisocialidue { get; set; }
		
        public virtual string problemisocialitre { get; set; }
		
        public virtual string problemisocialiquattro { get; set; }
		
        public virtual int operatoriuno { get; set; }
		
        public virtual string nomeoperatoriuno { get; set; }
		
        public virtual string sedeoperatoriuno { get; set; }
		
        public virtual int operatoridue { get; set; }
		
        public virtual string nomeoperatoridue { get; set; }
		
        public virtual string sedeoperatoridue { get; set; }
		
        public virtual int operatoritre { get; set; }
		
        public virtual string nomeoperatoritre { get; set; }
		
        public virtual string sedeoperatoritre { get; set; }
		
        public virtual int operatoriquattro { get; set; }
		
        public virtual string nomeoperatoriquattro { get; set; }
		
        public virtual string sedeoperatoriquattro { get; set; }

        /// <summary>
        /// Fails only when uid is Guid.Empty, so a new item needs a generated UID before saving; no
        /// other field is checked, and an item with an empty codice still passes.
        /// </summary>
        protected bool base_IsValid()
        {
            if (uid == Guid.Empty)
            {
                return false;
            }
			
            return true;
        }
    }
