/*
 * Extends dati_ProblemiBase with two ICD-9-CM fields, filled by passing idpat to two Diagnosi
 * static methods. IsValid just forwards to base_IsValid.
 */
using System;
using System.Data.SqlClient;
using RalreNia;
public class dati_Problemi : dati_ProblemiBase
{
    public string icd9cm_code;
    public string icd9cm_description;
   /// <summary>
    /// Restituisce se il dato è valido o no
    /// </summary>
    /// <returns></returns>
    public bool IsValid()
    {
        return base_IsValid();
    }
    public void fill_icd9dm_data()
    {
        // A null or empty idpat leaves both fields unchanged, so they keep any earlier values.
        if (!String.IsNullOrEmpty(this.idpat))
        {
            this.icd9cm_code = Diagnosi.getStrippedICD9CM(this.idpat);
            this.icd9cm_description = Diagnosi.getDiagnosiFromICD9CM(this.idpat);
           
        }
    }
 }
