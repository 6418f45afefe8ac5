/*
 * Thin public layer over NonAmbulabiliBase, where single records are addressed by a Guid and lists
 * are requested by codice. Each call returns whatever the matching base_ method returns, and
 * dati_NonAmbulabili publishes base_IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class NonAmbulabili : NonAmbulabiliBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_NonAmbulabili getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_NonAmbulabili> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_NonAmbulabili item)
    {
        return base_Salva(item);
    }
}

public class dati_NonAmbulabili : dati_NonAmbulabiliBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
