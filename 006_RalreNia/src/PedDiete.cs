/*
 * PedDiete identifies a record by the pair nome and codmed rather than a Guid, and its getList
 * takes no filter; every call goes straight to the base.
 */
using System.Collections.Generic;
using KSql;

public class PedDiete : PedDieteBase
{
    public bool elimina(string nome, string codmed)
    {
        return base.base_elimina(nome, codmed);
    }

    public dati_PedDiete getItem(string nome, string codmed)
    {
        return base.base_getItem(nome, codmed);
    }

    public List<dati_PedDiete> getList()
    {
        return base.base_getList();
    }

    public bool Salva(dati_PedDiete item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedDiete : dati_PedDieteBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
