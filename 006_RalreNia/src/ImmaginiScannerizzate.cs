/*
 * Forwards each call unchanged to ImmaginiScannerizzateBase: single records are addressed by a
 * Guid uid, while getList filters by a codice string; dati_ImmaginiScannerizzate exposes
 * base_IsValid as IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class ImmaginiScannerizzate : ImmaginiScannerizzateBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_ImmaginiScannerizzate getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_ImmaginiScannerizzate> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_ImmaginiScannerizzate item)
    {
        return base_Salva(item);
    }
}

public class dati_ImmaginiScannerizzate : dati_ImmaginiScannerizzateBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
