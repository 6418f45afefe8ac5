''' <summary>
''' The doctor's data loaded by CaricaMedico (indir.vb) from [Anagrafica studio], impostazioni,
''' RiassettoASL, DenominazioneASL and the region constants. Same shape as 004's clsMedico, with the
''' members 005 reads and writes.
''' </summary>
Public Class clsMedico
    ''' <summary>
    ''' Every field is a plain public field with no initializer, so until CaricaMedico assigns it a
    ''' String holds Nothing, an Integer 0 and a Boolean False. In VB, comparing Nothing with ""
    ''' using = gives True.
    ''' </summary>
    Public codice As String
    Public Nome As String
    Public Indirizzo As String
    Public Città As String
    Public Cap As String
    Public Tel As String
    Public Cell As String
    Public CF As String
    Public Distretto As String
    Public ASLTxt As String
    Public ASLNum As String
    Public CodRegStampa As String
    Public PartitaIva As String
    Public Regione As String
    Public RegioneTXT As String
    Public CodiceReportASL As String

    ''' <summary>
    ''' Each Pr field is paired with an OLD field of the same String type, so the two are read and
    ''' written as separate values.
    ''' </summary>
    Public PrCitologico As String
    Public PrCitologicoOLD As String
    Public PrArterioso As String
    Public PrArteriosoOLD As String
    Public PrCapillare As String
    Public PrCapillareOLD As String
    Public PrVenoso As String
    Public PrVenosoOLD As String
    Public PrMicrobiologico As String
    Public PrMicrobiologicoOLD As String
    Public LunghezzaPrelievo As Integer

    ''' <summary>
    ''' Flags that are never assigned stay False.
    ''' </summary>
    Public GestProgressivo As Boolean
    Public GestDPC As Boolean
    Public GestNota As Boolean
    Public GestStupefacenti As Boolean
    Public GestPHT As Boolean
    Public GestOssigeno As Boolean
    Public EscludiEsenzioni As Boolean

    ''' <summary>
    ''' These coordinates and increments are Integers that start at 0, so arithmetic on an
    ''' unassigned one adds nothing.
    ''' </summary>
    Public CoordinataIncrementoPromeroriaEsami As Integer
    Public CoordinataIncrementoPromeroriaFarmaci As Integer
    Public CoordinataDecrementoPromeroriaEsami As Integer
    Public CoordinataDecrementoPromeroriaFarmaci As Integer
    Public CoordinataPartenzaPromeroriaEsami As Integer
    Public CoordinataPartenzaPromeroriaFarmaci As Integer
    Public IncrementoFarmaci As Integer
    Public IncrementoFarmaciPiu As Integer

    ''' <summary>
    ''' This group mixes Boolean and String fields, so check each member's type before assigning to
    ''' it.
    ''' </summary>
    Public VistaTastoPrivacy As Boolean
    Public Prelievo As Boolean
    Public Mammografia As String
    Public Scintigrafia As String
    Public InterScintigrafia As String
    Public Tomoscintigrafia As String
    Public InterTomoscintigrafia As String
    Public VisitePACC As Boolean
    Public Denti As String
    Public PrestazioniDenti As String
    Public Allergeni As String
    Public Protombina As String
End Class
