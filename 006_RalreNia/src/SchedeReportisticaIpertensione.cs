/*
 * Public entry point for rows of the SchedeReportisticaIpertensione table: each method hands its
 * arguments straight to the matching protected method of SchedeReportisticaIpertensioneBase, and
 * dati_SchedeReportisticaIpertensione exposes its own base class's validity check.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
public class SchedeReportisticaIpertensione : SchedeReportisticaIpertensioneBase
{
    public bool elimina(int anno, int revisione, string cf)
    {
        return base_elimina(anno, revisione, cf);
    }
 
    public dati_SchedeReportisticaIpertensione getItem(int anno, int revisione, string cf)
    {
        return base_getItem(anno, revisione, cf);
    }
    /// <summary>
    /// Passing -1 returns every row; any other value returns only rows whose Codice equals it.
    /// </summary>
    public List<dati_SchedeReportisticaIpertensione> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedeReportisticaIpertensione item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedeReportisticaIpertensione : dati_SchedeReportisticaIpertensioneBase
{
    /// <summary>
    /// Restituisce se il dato è valido o no
    /// </summary>
    /// <returns></returns>
    public bool IsValid()
    {
        return base_IsValid();
    }
}
