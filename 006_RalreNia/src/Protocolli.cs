using System;
using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Every method only forwards to ProtocolliBase. Records are addressed by a single Guid, and
/// getList takes no filter argument.
/// </summary>
public class Protocolli : ProtocolliBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }
 
    public dati_Protocolli getItem(System.Guid uid)
    {
        return base_getItem(uid);
    }
 
    
    public List<dati_Protocolli> getList()
    {
        return base_getList();
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Protocolli item)
    {
        return base_Salva(item);
    }
}
/// <summary>
/// IsValid adds no check beyond base_IsValid.
/// </summary>
public class dati_Protocolli : dati_ProtocolliBase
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
