/*
 * SchedaDiabeticaArruolati passes elimina, getItem, getList and Salva straight to the base_
 * methods of its base class and returns their results. dati_SchedaDiabeticaArruolati forwards
 * IsValid the same way. No checking or conversion happens here.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
public class SchedaDiabeticaArruolati : SchedaDiabeticaArruolatiBase
{
    public bool elimina(string cf, int mesearruolamento, int annoarruolamento)
    {
        return base_elimina(cf, mesearruolamento, annoarruolamento);
    }
 
    public dati_SchedaDiabeticaArruolati getItem(string cf, int mesearruolamento, int annoarruolamento)
    {
        return base_getItem(cf, mesearruolamento, annoarruolamento);
    }
    /// <summary>
    /// getList takes a single int. elimina and getItem instead take the string cf plus month and
    /// year ints. The value reaches base_getList untouched.
    /// </summary>
    public List<dati_SchedaDiabeticaArruolati> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaDiabeticaArruolati item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaDiabeticaArruolati : dati_SchedaDiabeticaArruolatiBase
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
