' Returns setting values either from an in-memory collection or from the Impostazioni table. It
' can also write that collection back to an existing dordalix.ini file as key=value lines. Each
' collection element is an array with the key at index 0 and the value at index 1.
Imports System.IO

Public Class clsImpostazioni
    Private colLocImp As Collection

    Public Function GetImp(ByVal key As String, ByVal Tipo As Integer) As String


        If Tipo = 0 Then
            Dim Arr
            'prendo sempre l'impostazione dall'array locale
            'legge dalla collection
            On Error Resume Next
            ' A missing key raises an error that Resume Next swallows, so Arr stays empty and
            ' GetImp returns Nothing.
            Arr = colLocImp(key)
            If IsArray(Arr) Then
                GetImp = Arr(1)
            End If
            On Error GoTo 0
        Else

            ' This key always comes from the shared CodMed 000000 row, while every other key uses
            ' the current CodiceMedico. Quotes are doubled before they are embedded in the SQL
            ' filter.
            If key = "Aggiornamento3" Then
                'prendo dal db generale DB_M000000
                GetImp = PrendiCampo("datibase.dbo.Impostazioni", "Valore", "Chiave='" & Replace(key, "'", "''") & "'" & " AND CodMed='000000'", sqlconn)
            Else
                GetImp = PrendiCampo("datibase.dbo.Impostazioni", "Valore", "Chiave='" & Replace(key, "'", "''") & "'" & " AND CodMed='" & Replace(CodiceMedico, "'", "''") & "'", sqlconn)
            End If

        End If

    End Function


    Private Sub Serialize()

        Dim SW As New StreamWriter("myText.txt")

        ' Nothing is written unless dordalix.ini already exists.
        If Dir(My.Application.Info.DirectoryPath & "\dordalix.ini", FileAttribute.Normal) = "" Then
            SW.Close()
            Exit Sub
        End If

        ' This constructor overwrites the existing ini with the collection's current contents.
        Dim sw2 As New StreamWriter(My.Application.Info.DirectoryPath & "\dordalix.ini")

        For Each El In colLocImp

            sw2.WriteLine(El(0) & "=" & El(1))

        Next

        sw2.Close()
        SW.Close()

    End Sub

End Class
