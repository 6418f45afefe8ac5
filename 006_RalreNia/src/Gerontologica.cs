/*
 * Forwards each call unchanged to GerontologicaBase, where one record is addressed by codice and
 * an int anno together but the list is filtered by codice alone; dati_Gerontologica exposes
 * base_IsValid.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

public class Gerontologica : GerontologicaBase
{
    public bool elimina(string codice, int anno)
    {
        return base_elimina(codice, anno);
    }

    public dati_Gerontologica getItem(string codice, int anno)
    {
        return base_getItem(codice, anno);
    }

    public List<dati_Gerontologica> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Gerontologica item)
    {
        return base_Salva(item);
    }
}

public class dati_Gerontologica : dati_GerontologicaBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
