/*
 * Forwards each call unchanged to GSBase, with a single codice used both to address one record and
 * to filter the list; dati_GS exposes base_IsValid as IsValid.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class GS : GSBase
{
    public bool elimina(string codice)
    {
        return base_elimina(codice);
    }

    public dati_GS getItem(string codice)
    {
        return base_getItem(codice);
    }

    public List<dati_GS> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_GS item)
    {
        return base_Salva(item);
    }
}

public class dati_GS : dati_GSBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
