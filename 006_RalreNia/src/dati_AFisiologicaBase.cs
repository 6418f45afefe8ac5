/*
 * Holds one record's values as virtual auto-properties: text, yes/no flags, counts and two dates.
 * The flags, counts and dates are value types, so they cannot hold null and read as false, 0 and
 * DateTime.MinValue until set. base_IsValid is the only logic; it accepts the record whenever
 * codice is non-empty and leaves every other property unchecked. Being protected, the check is
 * reached only through a derived class, which can also override any of the virtual properties.
 */
using System;

public abstract class dati_AFisiologicaBase
{
	public virtual string codice { get; set; }
	public virtual bool ed { get; set; }
	public virtual string desced { get; set; }
	public virtual string peso { get; set; }
	public virtual string malformazioni { get; set; }
	public virtual bool diuresi { get; set; }
	public virtual bool alvo { get; set; }
	public virtual bool digestione { get; set; }
	public virtual string descdiu { get; set; }
	public virtual string descalvo { get; set; }
	public virtual string descdig { get; set; }
	public virtual int etames { get; set; }
	public virtual bool regolare { get; set; }
	public virtual string descreg { get; set; }
	public virtual int etamen { get; set; }
	public virtual int gravidanze { get; set; }
	public virtual string descgrav { get; set; }
	public virtual int figli { get; set; }
	public virtual int terapeutici { get; set; }
	public virtual int spontanei { get; set; }
	public virtual string descaborti { get; set; }
	public virtual string note { get; set; }
	public virtual bool orali { get; set; }
	public virtual bool altri { get; set; }
	public virtual string descorali { get; set; }
	public virtual string descaltri { get; set; }
	public virtual DateTime paptest { get; set; }
	public virtual DateTime mammografia { get; set; }
	public virtual string descpap { get; set; }
	public virtual string descmam { get; set; }
	public virtual string descmeno { get; set; }
	public virtual int allattamento { get; set; }
	public virtual int serviziomil { get; set; }

    /// <summary>
    /// Convert.ToString turns codice into text before the test, so both a null and an empty codice
    /// fail.
    /// </summary>
    protected bool base_IsValid()
    { 
        if (string.IsNullOrEmpty(Convert.ToString(this.codice))) 
            return false; 
        return true;
    }
	
}
