using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Public entry point for Mammografia rows. Every call forwards to MammografiaBase, and a row is
/// keyed by codice and pr together.
/// </summary>
public class Mammografia : MammografiaBase {
	Database database = new Database();



	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	public new bool elimina(string codice, int pr) {
		return base.base_elimina(codice, pr);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	public new dati_Mammografia getItem(string codice, int pr) {

		return base.base_getItem(codice, pr);

	}

	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	public new List<dati_Mammografia> getList(string codice) {

		return base.base_getList(codice);

	}


	/// <summary>
	/// Returns false without writing when the item fails IsValid. Otherwise it inserts or updates
	/// by key.
	/// </summary>
	public new bool Salva(dati_Mammografia item) {

		return base.base_Salva(item);

	}
}



public class dati_Mammografia : dati_MammografiaBase {

	/// <summary>
	/// Se ritorna true è valido
	/// </summary>
	public bool IsValid() {

		return this.base_IsValid();
	}
}
