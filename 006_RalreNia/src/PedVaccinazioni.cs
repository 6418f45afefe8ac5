/*
 * PedVaccinazioni identifies a record by the pair codice and pr, lists by codice, and forwards
 * every call straight to PedVaccinazioniBase.
 */
using System.Collections.Generic;
using KSql;

public class PedVaccinazioni : PedVaccinazioniBase
{
    public bool elimina(string codice, int pr)
    {
        return base.base_elimina(codice, pr);
    }

    /// <summary>
    /// elimina and getItem both take the same codice plus int pr pair, passed in that order.
    /// </summary>
    public dati_PedVaccinazioni getItem(string codice, int pr)
    {
        return base.base_getItem(codice, pr);
    }

    public List<dati_PedVaccinazioni> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedVaccinazioni item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedVaccinazioni : dati_PedVaccinazioniBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
