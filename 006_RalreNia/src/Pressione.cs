using System.Collections.Generic;
using KSql;
using RalreNia;

public class Pressione : PressioneBase
{
    public bool elimina(string codice, int pr)
    {
        return base.base_elimina(codice, pr);
    }

    public dati_Pressione getItem(string codice, int pr)
    {
        return base.base_getItem(codice, pr);
    }

    public List<dati_Pressione> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_Pressione item)
    {
        return base.base_Salva(item);
    }
}

public class dati_Pressione : dati_PressioneBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
