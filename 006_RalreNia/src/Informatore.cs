/*
 * Forwards each call unchanged to InformatoreBase, where one record is addressed by codditta and
 * the DateTime datavisita together; getList takes no filter, and dati_Informatore exposes
 * base_IsValid as IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class Informatore : InformatoreBase
{
    public bool elimina(string codditta, DateTime datavisita)
    {
        return base_elimina(codditta, datavisita);
    }

    public dati_Informatore getItem(string codditta, DateTime datavisita)
    {
        return base_getItem(codditta, datavisita);
    }

    public List<dati_Informatore> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_Informatore item)
    {
        return base_Salva(item);
    }
}

public class dati_Informatore : dati_InformatoreBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
