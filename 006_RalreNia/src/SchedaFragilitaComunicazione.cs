/*
 * SchedaFragilitaComunicazione passes every call, with its arguments, to the same-named base_
 * method of its base class and returns the result. dati_SchedaFragilitaComunicazione does likewise
 * for IsValid. Both sit inside namespace RalreNia, so outside code needs a using RalreNia
 * directive or qualified names.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
namespace RalreNia {
public class SchedaFragilitaComunicazione : SchedaFragilitaComunicazioneBase
{
    public bool elimina(int anno, string cf)
    {
        return base_elimina(anno, cf);
    }
 
    public dati_SchedaFragilitaComunicazione getItem(int anno, string cf)
    {
        return base_getItem(anno, cf);
    }
    /// <summary>
    /// getList takes one int, not the anno and cf pair used by elimina and getItem.
    /// </summary>
    public List<dati_SchedaFragilitaComunicazione> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaFragilitaComunicazione item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaFragilitaComunicazione : dati_SchedaFragilitaComunicazioneBase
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
