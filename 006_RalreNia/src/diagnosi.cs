/*
 * Translates between diagnosis text and ICD9CM code through single-value lookups in the diagnosi
 * table of the datibase catalog, and trims a code at its first letter.
 */
using System;
using System.Data.SqlClient;

public class Diagnosi
    {
        public static string getICD9CMFromDiagnosi(string diagnosi)
        {
            // Null or empty input returns null without querying. A diagnosis with no matching row
            // also yields null, because ExecuteScalar gives null for an empty result.
            if (String.IsNullOrEmpty(diagnosi))
                return null;
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT codice
                        FROM       diagnosi
                        where diagnosi=@diagnosi";
            dbcmd.Parameters.AddWithValue("diagnosi", diagnosi);
            // The cast assumes the codice column is text; the reverse lookup below works the same
            // way from code to diagnosis.
            return (string)database.ExecuteScalarDatibase(ref dbcmd);
        }
        public static string getDiagnosiFromICD9CM(string icd9cm)
        {
            if (String.IsNullOrEmpty(icd9cm))
                return null;
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT diagnosi
                        FROM       diagnosi
                        where codice=@codice";
            dbcmd.Parameters.AddWithValue("codice", icd9cm);
            return (string)database.ExecuteScalarDatibase(ref dbcmd);
        }
        public static string getStrippedICD9CM(string icd9cm)
        {
            // Returns the text before the first letter, checked in upper case. 250.0A gives 250.0,
            // a code without letters comes back whole, and a code starting with a letter, such as
            // V12, gives an empty string. A null code throws.
            int firstpos = icd9cm.ToUpper().IndexOfAny("ABCDEFGHIJKLMNOPQRSTUVXYWZ".ToCharArray());
            if (firstpos != -1)
                return icd9cm.Substring(0, firstpos);
            else
                return icd9cm;
        }
}
