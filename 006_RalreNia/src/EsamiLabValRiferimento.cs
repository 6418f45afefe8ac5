/*
 * elimina, getItem, getList and Salva each return the result of the EsamiLabValRiferimentoBase
 * method of the same stem, all keyed by a single codice, and dati_EsamiLabValRiferimento exposes
 * base_IsValid as IsValid.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class EsamiLabValRiferimento : EsamiLabValRiferimentoBase
{
    public bool elimina(string codice)
    {
        return base_elimina(codice);
    }

    public dati_EsamiLabValRiferimento getItem(string codice)
    {
        return base_getItem(codice);
    }

    public List<dati_EsamiLabValRiferimento> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_EsamiLabValRiferimento item)
    {
        return base_Salva(item);
    }
}

public class dati_EsamiLabValRiferimento : dati_EsamiLabValRiferimentoBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
