/*
 * RegistroASL passes each call unchanged to the matching base_ method of RegistroASLBase and
 * returns its result. dati_RegistroASL does the same for IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
public class RegistroASL : RegistroASLBase
{
    public bool elimina(string codice, string codfarm, System.DateTime datainizio)
    {
        return base_elimina(codice, codfarm, datainizio);
    }
 
    public dati_RegistroASL getItem(string codice, string codfarm, System.DateTime datainizio)
    {
        return base_getItem(codice, codfarm, datainizio);
    }
    /// <summary>
    /// getList takes only the string codice, the first of the three arguments that elimina and
    /// getItem take, and forwards it as is.
    /// </summary>
    public List<dati_RegistroASL> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_RegistroASL item)
    {
        return base_Salva(item);
    }
}
public class dati_RegistroASL : dati_RegistroASLBase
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
