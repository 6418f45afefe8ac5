/*
 * PiaTerDett mirrors PiaTer's shape, with the key pr plus medpresc and a getList taking no
 * argument, each call forwarded to PiaTerDettBase.
 */
using System.Collections.Generic;
using KSql;

public class PiaTerDett : PiaTerDettBase
{
    public bool elimina(int pr, string medpresc)
    {
        return base.base_elimina(pr, medpresc);
    }

    public dati_PiaTerDett getItem(int pr, string medpresc)
    {
        return base.base_getItem(pr, medpresc);
    }

    public List<dati_PiaTerDett> getList()
    {
        return base.base_getList();
    }

    public bool Salva(dati_PiaTerDett item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PiaTerDett : dati_PiaTerDettBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
