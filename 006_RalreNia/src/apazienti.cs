/*
 * Public entry point apazienti over pazientiBase, where records are keyed by codice plus tipologia
 * and lists by codice. Each method returns the base_ result as it is, and dati_pazienti exposes
 * base_IsValid publicly.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class apazienti : pazientiBase
{
    public bool elimina(string codice, string tipologia)
    {
        return base_elimina(codice, tipologia);
    }

    public dati_pazienti getItem(string codice, string tipologia)
    {
        return base_getItem(codice, tipologia);
    }

    public List<dati_pazienti> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_pazienti item)
    {
        return base_Salva(item);
    }
}

public class dati_pazienti : dati_pazientiBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
