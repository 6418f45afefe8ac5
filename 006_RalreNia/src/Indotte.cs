/*
 * Forwards each call unchanged to IndotteBase, where one record is addressed by an int pr and
 * medpresc together, while getList filters by a separate codice string.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class Indotte : IndotteBase
{
    public bool elimina(int pr, string medpresc)
    {
        return base_elimina(pr, medpresc);
    }

    public dati_Indotte getItem(int pr, string medpresc)
    {
        return base_getItem(pr, medpresc);
    }

    public List<dati_Indotte> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Indotte item)
    {
        return base_Salva(item);
    }
}

public class dati_Indotte : dati_IndotteBase
{
    /// <summary>
    /// IsValid returns base_IsValid unchanged.
    /// </summary>
    public bool IsValid() { return base_IsValid(); }
}
