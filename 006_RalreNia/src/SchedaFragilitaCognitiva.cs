using System.Collections.Generic;
using System.Data.SqlClient;
namespace RalreNia {
/// <summary>
/// Forwards to SchedaFragilitaCognitivaBase. Key order is anno then cf, the reverse of tables keyed
/// by codice and anno. getList takes an int codice rather than cf.
/// </summary>
public class SchedaFragilitaCognitiva : SchedaFragilitaCognitivaBase
{
    public bool elimina(int anno, string cf)
    {
        return base_elimina(anno, cf);
    }
 
    public dati_SchedaFragilitaCognitiva getItem(int anno, string cf)
    {
        return base_getItem(anno, cf);
    }
    public List<dati_SchedaFragilitaCognitiva> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaFragilitaCognitiva item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaFragilitaCognitiva : dati_SchedaFragilitaCognitivaBase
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
}
