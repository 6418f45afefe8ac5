/// <summary>
/// Exposes base_IsValid of dati_DiagnosiPersonalizzateBase under the name IsValid, unchanged.
/// </summary>
public class dati_DiagnosiPersonalizzate : dati_DiagnosiPersonalizzateBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
