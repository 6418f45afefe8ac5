/*
 * Holds the fields of one annual record as virtual properties, and offers base_IsValid for derived
 * classes to build their IsValid on. The property set matches the columns that the data-access
 * class reads and writes.
 */
using System;
using System.Data.SqlClient;
using System.Windows;

public abstract class dati_PedBilancioAnnualeBase
{
	public virtual System.Guid uid { get; set; }
	public virtual System.String codice { get; set; }
	public virtual System.Int32 anno { get; set; }
	public virtual System.DateTime datacompilazione { get; set; }
	public virtual System.String patologia { get; set; }
	public virtual System.String centrispecriab { get; set; }
	public virtual System.String problemicliniciuno { get; set; }
	public virtual System.String problemiclinicidue { get; set; }
	public virtual System.String problemiclinicitre { get; set; }
	public virtual System.String problemicliniciquattro { get; set; }
	public virtual System.String problemisocialiuno { get; set; }
	public virtual System.String problemisocialidue { get; set; }
	public virtual System.String problemisocialitre { get; set; }
	public virtual System.String problemisocialiquattro { get; set; }
	public virtual System.String problemisocialicinque { get; set; }

	/// <summary>
	/// Returns false when codice is null or empty. The uid is tested by its string form. Only these
	/// two properties are checked, so anno, the date and the text fields can hold anything.
	/// </summary>
	protected Boolean base_IsValid()
	{
		if (
			string.IsNullOrEmpty(Convert.ToString(this.uid))
		|| string.IsNullOrEmpty(Convert.ToString(this.codice))
		)
		{
			return false;
		}
		return true;
	}
}
