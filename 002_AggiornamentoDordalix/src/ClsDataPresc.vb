''' <summary>
''' Plain record that holds a doctor code, a name, a prescription date and an update date, all as
''' strings.
''' </summary>
Public Class clsDataPresc
    Public CodMedico As String
    Public Nominativo As String
    Public DataPresc As String
    Public DataAgg As String
End Class
