''' <summary>
''' Holds one exemption record for a patient, with its dates as strings.
''' </summary>
Public Class clsEsenzione
    Public codiceEsenzione As String
    Public CodiceFiscale As String
    Public Cognome As String
    Public Nome As String
    Public DataInizio As String
    Public DataFine As String

End Class
