using System;
using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Public entry point for MSDeletePrivacy rows, keyed by codice and the exact data value together.
/// </summary>
public class MSDeletePrivacy : MSDeletePrivacyBase {
	Database database = new Database();



	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	public new bool elimina(string codice, DateTime data) {
		return base.base_elimina(codice, data);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	public new dati_MSDeletePrivacy getItem(string codice, DateTime data) {

		return base.base_getItem(codice, data);

	}

	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	public new List<dati_MSDeletePrivacy> getList(string codice) {

		return base.base_getList(codice);

	}


	/// <summary>
	/// Returns false without writing when codice is empty or data was never set (year 1).
	/// </summary>
	public new bool Salva(dati_MSDeletePrivacy item) {

		return base.base_Salva(item);

	}
}



public class dati_MSDeletePrivacy : dati_MSDeletePrivacyBase {

	/// <summary>
	/// Se ritorna true è valido
	/// </summary>
	public bool IsValid() {

		return this.base_IsValid();
	}
}
