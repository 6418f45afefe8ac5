/*
 * PermessiMediciGruppo keys a record by two strings, codicemedico and codicemedicogruppo, and
 * forwards each call to PermessiMediciGruppoBase without change.
 */
using System.Collections.Generic;
using KSql;

public class PermessiMediciGruppo : PermessiMediciGruppoBase
{
    public bool elimina(string codicemedico, string codicemedicogruppo)
    {
        return base.base_elimina(codicemedico, codicemedicogruppo);
    }

    /// <summary>
    /// Both codes must be given in this order; swapping them passes a different key pair to the
    /// base.
    /// </summary>
    public dati_PermessiMediciGruppo getItem(string codicemedico, string codicemedicogruppo)
    {
        return base.base_getItem(codicemedico, codicemedicogruppo);
    }

    /// <summary>
    /// getList passes no filter, so the base decides which rows come back.
    /// </summary>
    public List<dati_PermessiMediciGruppo> getList()
    {
        return base.base_getList();
    }

    public bool Salva(dati_PermessiMediciGruppo item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PermessiMediciGruppo : dati_PermessiMediciGruppoBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
