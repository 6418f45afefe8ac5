/*
 * Prescrizioni fetches all rows for a codice through base_getList, then narrows them in memory by
 * the tipopresc code and sorts them newest first by data. Each getter runs its own base_getList
 * call, so calling two of them queries the base twice. Codes are matched with exact,
 * case-sensitive string equality, so a row whose tipopresc is null or holds any other value
 * matches no filter and shows up only in getList.
 */
using System;
using System.Collections.Generic;
using KSql;
using System.Linq;
using System.Linq.Expressions;

public class Prescrizioni : PrescrizioniBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_Prescrizioni getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    /// <summary>
    /// Same rows as base_getList, just reordered by data descending; OrderByDescending is stable,
    /// so rows sharing a data keep their base order.
    /// </summary>
    public List<dati_Prescrizioni> getList(string codice)
    {
        return (
            from x in base.base_getList(codice)
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getFarmaciSuFoglioBiancoPrescritti(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "B"
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getPrestazioniSuFoglioBiancoPrescritti(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "E" || x.tipopresc == "S"
            orderby x.data descending
            select x
        ).ToList();
    }

    /// <summary>
    /// Rows coded "F" or "O"; the method below narrows this same set further.
    /// </summary>
    public List<dati_Prescrizioni> getFarmaciPrescritti(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "F" || x.tipopresc == "O"
            orderby x.data descending
            select x
        ).ToList();
    }

    /// <summary>
    /// A subset of getFarmaciPrescritti: tipopresc must be "F" or "O" and aggiuntivodue exactly
    /// "1". For example, an "O" row with aggiuntivodue "0" is left out.
    /// </summary>
    public List<dati_Prescrizioni> getFarmaciPrescrittiInTerapiaContinuativa(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where (x.tipopresc == "F" || x.tipopresc == "O") &&
                x.aggiuntivodue == "1"
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getRicoveriPrescritti(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "H"
            orderby x.data descending
            select x
        ).ToList();
    }

    /// <summary>
    /// Takes the union of the "P"/"0" codes used by the two laboratory getters, "3" from
    /// getDiagnosiStrumentalePrescritte and "4" from getVisitePrescritte.
    /// </summary>
    public List<dati_Prescrizioni> getPrestazioniPrescritte(string codice)
    {
        return(
            from x in base.base_getList(codice)
            where (x.tipopresc == "P" || x.tipopresc == "0" || x.tipopresc == "3" || x.tipopresc == "4")
            orderby x.data descending
            select x    
        ).ToList();
    }

    /// <summary>
    /// Filter and ordering match getPrestazioniLaboratorioPrescritte below, so both return the same
    /// rows.
    /// </summary>
    public List<dati_Prescrizioni> getEsamiLaboratorioPrescritti(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where (x.tipopresc == "P" || x.tipopresc == "0")
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getPrestazioniLaboratorioPrescritte(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where (x.tipopresc == "P" || x.tipopresc == "0")
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getDiagnosiStrumentalePrescritte(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where (x.tipopresc == "3")
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getVisitePrescritte(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where (x.tipopresc == "4")
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getPrestazioniPIPPrescritte(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "I"
            orderby x.data descending
            select x
        ).ToList();
    }

    public List<dati_Prescrizioni> getLiberePrescritte(string codice)
    {
        return (
            from x in base.base_getList(codice)
            where x.tipopresc == "L"
            orderby x.data descending
            select x
        ).ToList();
    }

    public bool Salva(dati_Prescrizioni item)
    {
        return base.base_Salva(item);
    }
}

public class dati_Prescrizioni : dati_PrescrizioniBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
