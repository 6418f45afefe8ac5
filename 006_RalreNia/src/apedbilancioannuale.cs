/*
 * Public wrapper PedBilancioAnnuale over PedBilancioAnnualeBase. Guid-keyed elimina, getItem and
 * Salva and codice-filtered getList forward directly to the base_ methods, and
 * dati_PedBilancioAnnuale exposes the inherited base_IsValid check.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class PedBilancioAnnuale : PedBilancioAnnualeBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_PedBilancioAnnuale getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_PedBilancioAnnuale> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_PedBilancioAnnuale item)
    {
        return base_Salva(item);
    }
}

public class dati_PedBilancioAnnuale : dati_PedBilancioAnnualeBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
