''' <summary>
''' Plain record that holds a doctor, a database name, two codes and an update date, all as strings.
''' </summary>
Public Class clsGruppo
    Public CodMed As String
    Public Medico As String
    Public DBName As String
    Public CodMedOwn As String
    Public DataAgg As String
End Class
