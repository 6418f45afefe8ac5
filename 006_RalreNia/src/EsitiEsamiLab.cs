/*
 * Forwards each call unchanged to EsitiEsamiLabBase, where one result is addressed by datapresc,
 * codicepaz, codiceesame and pr together, passed in that order; getList takes no filter, and
 * dati_EsitiEsamiLab exposes base_IsValid as IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class EsitiEsamiLab : EsitiEsamiLabBase
{
    public bool elimina(DateTime datapresc, string codicepaz, string codiceesame, int pr)
    {
        return base_elimina(datapresc, codicepaz, codiceesame, pr);
    }

    public dati_EsitiEsamiLab getItem(DateTime datapresc, string codicepaz, string codiceesame, int pr)
    {
        return base_getItem(datapresc, codicepaz, codiceesame, pr);
    }

    public List<dati_EsitiEsamiLab> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_EsitiEsamiLab item)
    {
        return base_Salva(item);
    }
}

public class dati_EsitiEsamiLab : dati_EsitiEsamiLabBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
