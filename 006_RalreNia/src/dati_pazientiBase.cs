/*
 * Holds a patient's data as virtual properties, with a shared validity test for derived classes.
 * Most values are strings, including età, datainizio, datafine and importoaddebito. Birth and card
 * dates are DateTime, the cessato, deceduto and trasferito flags are Int16, and consents are
 * Boolean. base_IsValid decides which of these must be filled before a record counts as valid.
 */
using System;
using System.Data.SqlClient;
using System.Windows;

public abstract class dati_pazientiBase
{
	public virtual String codice { get; set; }
	public virtual String tipologia { get; set; }
	public virtual String regione { get; set; }
	public virtual String asl { get; set; }
	public virtual String distretto { get; set; }
	public virtual String ff { get; set; }
	public virtual String cf { get; set; }
	public virtual String cognome { get; set; }
	public virtual String nome { get; set; }
	public virtual String età { get; set; }
	public virtual String indirizzo { get; set; }
	public virtual String sesso { get; set; }
	public virtual String residenza { get; set; }
	public virtual String asla { get; set; }
	public virtual String codicemedico { get; set; }
	public virtual String datainizio { get; set; }
	public virtual String datafine { get; set; }
	public virtual String numeromesi { get; set; }
	public virtual String importoaddebito { get; set; }
	public virtual String spazio { get; set; }
	/// <summary>
	/// The DateTime properties default to DateTime.MinValue when never set, and base_IsValid does
	/// not test them.
	/// </summary>
	public virtual DateTime datanascita { get; set; }
	public virtual Single importo { get; set; }
	public virtual String note { get; set; }
	public virtual Int16 cessato { get; set; }
	public virtual Int16 deceduto { get; set; }
	public virtual Int16 trasferito { get; set; }
	public virtual String luogonascita { get; set; }
	public virtual String distrettop { get; set; }
	public virtual String tessera { get; set; }
	public virtual String gradoparentela { get; set; }
	public virtual String statocivile { get; set; }
	public virtual String professione { get; set; }
	public virtual String istruzione { get; set; }
	public virtual Boolean capofamass { get; set; }
	public virtual DateTime dindeam { get; set; }
	public virtual DateTime dfindeam { get; set; }
	public virtual String tel { get; set; }
	public virtual Boolean gravida { get; set; }
	public virtual DateTime gravidadal { get; set; }
	public virtual Boolean privacysegretaria { get; set; }
	public virtual Boolean privacyassociato { get; set; }
	public virtual Boolean liberatoria { get; set; }
	public virtual Boolean espiantoorgani { get; set; }
	public virtual Boolean accanimentoterapeutico { get; set; }
	public virtual Boolean primagravidanza { get; set; }
	public virtual String causadecesso { get; set; }
	public virtual String cap { get; set; }
	public virtual Int32 codiceold { get; set; }
	public virtual String tipoassistito { get; set; }
	public virtual String codiceistituzionecompetente { get; set; }
	public virtual String statoestero { get; set; }
	public virtual String numeroidentificazionepersonale { get; set; }
	public virtual String numeroidentificazionetessera { get; set; }
	public virtual DateTime datascadenzatessera { get; set; }
	public virtual String tesserasasn { get; set; }
	public virtual String societanavigazione { get; set; }

	/// <summary>
	/// Fails when any one of twelve string properties is null or empty, or when codiceold is 0. For
	/// example, a record with every required string filled but codiceold left at its default of 0
	/// is rejected. cognome, nome, datanascita, the Int16 flags and all Boolean properties are not
	/// checked. Convert.ToString on a null string returns null, so IsNullOrEmpty treats unset and
	/// empty the same way. A string made only of spaces passes this test.
	/// </summary>
	protected Boolean base_IsValid()
	{
		if (String.IsNullOrEmpty(Convert.ToString(this.codice))
		|| string.IsNullOrEmpty(Convert.ToString(this.tipologia))
		|| string.IsNullOrEmpty(Convert.ToString(this.regione))
		|| string.IsNullOrEmpty(Convert.ToString(this.asl))
		|| string.IsNullOrEmpty(Convert.ToString(this.cf))
		|| string.IsNullOrEmpty(Convert.ToString(this.età))
		|| string.IsNullOrEmpty(Convert.ToString(this.sesso))
		|| string.IsNullOrEmpty(Convert.ToString(this.residenza))
		|| string.IsNullOrEmpty(Convert.ToString(this.asla))
		|| string.IsNullOrEmpty(Convert.ToString(this.codicemedico))
		|| string.IsNullOrEmpty(Convert.ToString(this.datainizio))
		|| string.IsNullOrEmpty(Convert.ToString(this.luogonascita))
		|| this.codiceold == 0
		)
		{
			return false;
		}
		return true;
	}

}
