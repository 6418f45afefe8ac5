using System;
using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Public entry point for NonAmbulabili rows. The key is uid alone, and the caller must set it
/// before saving.
/// </summary>
public class NonAmbulabili : NonAmbulabiliBase {
	Database database = new Database();



	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	public new bool elimina(Guid uid) {
		return base.base_elimina(uid);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	public new dati_NonAmbulabili getItem(Guid uid) {

		return base.base_getItem(uid);

	}

	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	public new List<dati_NonAmbulabili> getList(string codice) {

		return base.base_getList(codice);

	}


	/// <summary>
	/// Returns false without writing when codice is empty. Otherwise it inserts or updates by uid.
	/// </summary>
	public new bool Salva(dati_NonAmbulabili item) {

		return base.base_Salva(item);

	}
}



public class dati_NonAmbulabili : dati_NonAmbulabiliBase {

	/// <summary>
	/// Se ritorna true è valido
	/// </summary>
	public bool IsValid() {

		return this.base_IsValid();
	}
}
