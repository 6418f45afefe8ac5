/*
 * PiaTer keys a record by int pr plus medpresc, has an unfiltered getList, and forwards every call
 * unchanged to PiaTerBase.
 */
using System.Collections.Generic;
using KSql;

public class PiaTer : PiaTerBase
{
    public bool elimina(int pr, string medpresc)
    {
        return base.base_elimina(pr, medpresc);
    }

    public dati_PiaTer getItem(int pr, string medpresc)
    {
        return base.base_getItem(pr, medpresc);
    }

    public List<dati_PiaTer> getList()
    {
        return base.base_getList();
    }

    public bool Salva(dati_PiaTer item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PiaTer : dati_PiaTerBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
