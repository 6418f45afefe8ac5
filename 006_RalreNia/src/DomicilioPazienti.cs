/*
 * Passes each call straight through to the matching DomicilioPazientiBase method, addressing
 * records by domiciliocodice, while getList takes no argument and so applies no filter.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class DomicilioPazienti : DomicilioPazientiBase
{
    public bool elimina(string domiciliocodice)
    {
        return base_elimina(domiciliocodice);
    }

    public dati_DomicilioPazienti getItem(string domiciliocodice)
    {
        return base_getItem(domiciliocodice);
    }

    public List<dati_DomicilioPazienti> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_DomicilioPazienti item)
    {
        return base_Salva(item);
    }
}

/// <summary>
/// IsValid returns base_IsValid unchanged.
/// </summary>
public class dati_DomicilioPazienti : dati_DomicilioPazientiBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
