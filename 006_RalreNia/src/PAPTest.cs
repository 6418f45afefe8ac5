/*
 * Public wrapper over PAPTestBase, where records are keyed by codice plus an int pr and lists by
 * codice. Each method passes straight through to its base_ counterpart, and dati_PAPTest exposes
 * base_IsValid publicly.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class PAPTest : PAPTestBase
{
    public bool elimina(string codice, int pr)
    {
        return base_elimina(codice, pr);
    }

    public dati_PAPTest getItem(string codice, int pr)
    {
        return base_getItem(codice, pr);
    }

    public List<dati_PAPTest> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_PAPTest item)
    {
        return base_Salva(item);
    }
}

public class dati_PAPTest : dati_PAPTestBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
