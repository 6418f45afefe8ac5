''' <summary>
''' Holds one disease-based exemption with its description, the patient's tax code and name, and
''' start and end dates.
''' </summary>
Public Class clsEsenzionePatologia
    Public codiceEsenzionePatologia As String
    Public DescrizioneEesenzionePatologia As String
    Public CodiceFiscalePatologia As String
    Public CognomePatologia As String
    Public NomePatologia As String
    Public DataInizioPatologia As String
    Public DataFinePatologia As String

End Class
