/*
 * Forwards each call unchanged to MediciIndottiBase, where single records are addressed by an int
 * pr alone, while getList filters by a codice string.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class MediciIndotti : MediciIndottiBase
{
    public bool elimina(int pr)
    {
        return base_elimina(pr);
    }

    public dati_MediciIndotti getItem(int pr)
    {
        return base_getItem(pr);
    }

    public List<dati_MediciIndotti> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_MediciIndotti item)
    {
        return base_Salva(item);
    }
}

/// <summary>
/// IsValid returns base_IsValid unchanged.
/// </summary>
public class dati_MediciIndotti : dati_MediciIndottiBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
