/*
 * Problemi loads a problem record by pr and medpresc, or all records for a codice sorted by
 * datainizio newest first, and calls fill_icd9dm_data on each returned object before handing it
 * back. Salva and elimina pass straight to the base.
 */
using System.Collections.Generic;
using KSql;
using RalreNia;
using System.Linq;

public class Problemi : ProblemiBase
{
    public bool elimina(int pr, string medpresc)
    {
        return base.base_elimina(pr, medpresc);
    }

    public dati_Problemi getItem(int pr, string medpresc)
    {
        dati_Problemi Ritorno = base.base_getItem(pr, medpresc);
        // base_getItem may return null, so fill_icd9dm_data runs only on a found record and null
        // goes back to the caller.
        if (Ritorno != null)
        {
            Ritorno.fill_icd9dm_data();
        }
        return Ritorno;
    }

    public List<dati_Problemi> getList(string codice)
    {
        List<dati_Problemi> AListRitorno = (
            from x in base.base_getList(codice)
            orderby x.datainizio descending
            select x
        ).ToList();

        // The list is materialised with ToList first, so fill_icd9dm_data changes the very objects
        // that are returned.
        foreach (dati_Problemi item in AListRitorno)
        {
            item.fill_icd9dm_data();
        }

        return AListRitorno;
    }

    public bool Salva(dati_Problemi item)
    {
        return base.base_Salva(item);
    }
}
