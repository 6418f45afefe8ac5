/*
 * Forwards each call unchanged to MammografiaBase, where one record is addressed by codice and an
 * int pr together, while getList filters by codice alone.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class Mammografia : MammografiaBase
{
    public bool elimina(string codice, int pr)
    {
        return base_elimina(codice, pr);
    }

    public dati_Mammografia getItem(string codice, int pr)
    {
        return base_getItem(codice, pr);
    }

    public List<dati_Mammografia> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Mammografia item)
    {
        return base_Salva(item);
    }
}

/// <summary>
/// IsValid returns base_IsValid unchanged.
/// </summary>
public class dati_Mammografia : dati_MammografiaBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
