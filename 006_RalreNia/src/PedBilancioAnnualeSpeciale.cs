/*
 * Public wrapper over PedBilancioAnnualeSpecialeBase. It forwards Guid-keyed delete, fetch and
 * save, plus list-by-codice, directly to the base_ methods and returns their results unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class PedBilancioAnnualeSpeciale : PedBilancioAnnualeSpecialeBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_PedBilancioAnnualeSpeciale getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_PedBilancioAnnualeSpeciale> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_PedBilancioAnnualeSpeciale item)
    {
        return base_Salva(item);
    }
}
