using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Public entry point for the MSDelete log, keyed by tabella and chiave together. getList takes no
/// filter and returns every row.
/// </summary>
public class MSDelete : MSDeleteBase {
	Database database = new Database();



	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	public new bool elimina(string tabella, string chiave) {
		return base.base_elimina(tabella, chiave);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	public new dati_MSDelete getItem(string tabella, string chiave) {

		return base.base_getItem(tabella, chiave);

	}

	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	public new List<dati_MSDelete> getList() {

		return base.base_getList();

	}


	/// <summary>
	/// Saving a pair that already exists only refreshes its timestamps and user.
	/// </summary>
	public new bool Salva(dati_MSDelete item) {

		return base.base_Salva(item);

	}
}



public class dati_MSDelete : dati_MSDeleteBase {

	/// <summary>
	/// Se ritorna true è valido
	/// </summary>
	public bool IsValid() {

		return this.base_IsValid();
	}
}
