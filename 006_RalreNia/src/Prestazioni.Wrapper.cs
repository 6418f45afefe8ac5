/*
 * Public entry points that pass each call straight to the protected storage methods of
 * PrestazioniBase; Salva relies on IsValid here to reject an item with an empty code.
 */
using System.Collections.Generic;
using KSql;
using RalreNia;

public class Prestazioni : PrestazioniBase
{
    public bool elimina(string codiceprest)
    {
        return base.base_elimina(codiceprest);
    }

    public dati_Prestazioni getItem(string codiceprest)
    {
        return base.base_getItem(codiceprest);
    }

    public List<dati_Prestazioni> getList()
    {
        // Returns every row of the table, since this list takes no filter.
        return base.base_getList();
    }

    public bool Salva(dati_Prestazioni item)
    {
        return base.base_Salva(item);
    }
}

public class dati_Prestazioni : dati_PrestazioniBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
