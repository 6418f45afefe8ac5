/*
 * dati_PedBilancioAnnualeSpeciale only republishes base_IsValid as IsValid.
 */
using KSql;

public class dati_PedBilancioAnnualeSpeciale : dati_PedBilancioAnnualeSpecialeBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
