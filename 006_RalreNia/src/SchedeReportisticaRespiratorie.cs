/*
 * SchedeReportisticaRespiratorie passes its arguments unchanged to the base_ methods of
 * SchedeReportisticaRespiratorieBase and returns their results, with no extra logic.
 * dati_SchedeReportisticaRespiratorie adds only IsValid, which likewise returns base_IsValid.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
public class SchedeReportisticaRespiratorie : SchedeReportisticaRespiratorieBase
{
    public bool elimina(int anno, int revisione, string cf)
    {
        return base_elimina(anno, revisione, cf);
    }
 
    public dati_SchedeReportisticaRespiratorie getItem(int anno, int revisione, string cf)
    {
        return base_getItem(anno, revisione, cf);
    }
    /// <summary>
    /// Unlike elimina and getItem, which take anno, revisione and cf, getList takes one int codice.
    /// </summary>
    public List<dati_SchedeReportisticaRespiratorie> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedeReportisticaRespiratorie item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedeReportisticaRespiratorie : dati_SchedeReportisticaRespiratorieBase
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
