using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Public entry point for MediciIndotti rows. The key is pr alone, while getList filters on the
/// Codice column instead.
/// </summary>
public class MediciIndotti : MediciIndottiBase {
	Database database = new Database();



	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	public new bool elimina(int pr) {
		return base.base_elimina(pr);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	public new dati_MediciIndotti getItem(int pr) {

		return base.base_getItem(pr);

	}

	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	public new List<dati_MediciIndotti> getList(string codice) {

		return base.base_getList(codice);

	}


	/// <summary>
	/// Returns false without writing when pr is zero. Otherwise it inserts or updates by pr.
	/// </summary>
	public new bool Salva(dati_MediciIndotti item) {

		return base.base_Salva(item);

	}
}



public class dati_MediciIndotti : dati_MediciIndottiBase {

	/// <summary>
	/// Se ritorna true è valido
	/// </summary>
	public bool IsValid() {

		return this.base_IsValid();
	}
}
