/*
 * IsValid, which AFisiologicaBase.base_Salva checks before writing, returns base_IsValid
 * unchanged.
 */
using System.Data.SqlClient;

public class dati_AFisiologica : dati_AFisiologicaBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
