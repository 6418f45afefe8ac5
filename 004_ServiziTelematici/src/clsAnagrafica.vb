''' <summary>
''' Holds one patient record as plain strings, filled from the service response.
''' </summary>
Public Class clsAnagrafica
    Public CodiceASL As String
    Public CodiceFiscale As String
    Public Cognome As String
    Public Nome As String
    Public InizioAss As String
    Public FineAss As String

End Class
