/*
 * Each public method forwards its arguments unchanged to the matching DietaBase member, where one
 * record is addressed by codice and datainizio together but a list is filtered by codice alone.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class Dieta : DietaBase
{
    public bool elimina(string codice, DateTime datainizio)
    {
        return base_elimina(codice, datainizio);
    }

    public dati_Dieta getItem(string codice, DateTime datainizio)
    {
        return base_getItem(codice, datainizio);
    }

    public List<dati_Dieta> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Dieta item)
    {
        return base_Salva(item);
    }
}

public class dati_Dieta : dati_DietaBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
