''' <summary>
''' Reads and writes key/value settings in one of two stores, chosen per call by the impostazioni
''' argument: a local text file of key=value lines held in memory as a keyed Collection, or the
''' Impostazioni database table reached through the public db connection. The constructor loads the
''' file at once. SetImp on the file side updates the collection and then rewrites the whole file
''' through Serialize; on the database side it deletes and re-inserts the row inside one
''' transaction. GetImp reads from the collection or runs a scalar SELECT through PrendiCampo. db
''' must be assigned and open before any database-side call.
''' </summary>
Public Class clsImpostazioni
	''' <summary>
	''' Each item is a two-element array {key, value} stored under the key itself, so lookups by key
	''' go through the Collection's key index.
	''' </summary>
	Private colLocImp As Collection
	Public db As SqlClient.SqlConnection
	Private filename As String

	Public Function GetImp(ByVal key As String, ByVal tipo As impostazioni) As String
		Dim arryItem
		Dim retvalue As String
		If tipo = impostazioni.SuFile Then
			' Resume Next turns a missing key into a Nothing result instead of an error, and a
			' line with no value part yields Nothing the same way.
			On Error Resume Next
			arryItem = colLocImp(key)
			If IsArray(arryItem) Then
				retvalue = arryItem(1)
			End If
			Err.Clear()
			Return retvalue
		Else
			Return PrendiCampo("Impostazioni", "Valore", "Chiave='" & Replace(key, "'", "''") & "'")
		End If
	End Function
	Public Function MessaggioFine()
		Return Nothing
	End Function
	Public Sub SetImp(ByVal key As String, ByVal value As String, ByVal tipo As impostazioni)
		Dim arryItem
		Dim arryRighe() As String

		Dim comando As SqlClient.SqlCommand
		Dim ex As SqlClient.SqlException

		If tipo = impostazioni.SuFile Then

			' A missing key makes the lookup throw; the empty Catch lets the Finally build a new
			' {key, value} pair. An existing entry is removed and re-added, because a Collection
			' item cannot be replaced under its key in place.
			Try
				arryItem = colLocImp(key)
			Catch
			Finally
				If Not IsArray(arryItem) Then
					ReDim arryRighe(1)
					arryRighe(0) = key
					arryRighe(1) = value
					arryItem = arryRighe
				Else
					arryItem(1) = value
					colLocImp.Remove(key)
				End If
				colLocImp.Add(arryItem, key)
				Serialize()
			End Try
		Else

			comando = New SqlClient.SqlCommand
			Dim trans As SqlClient.SqlTransaction = Nothing
			Try
				comando.Connection = db
				trans = db.BeginTransaction()
				comando.Transaction = trans
				' Delete followed by insert in one transaction acts as an upsert; on failure the
				' rollback keeps the old row.
				comando.CommandText = "DELETE FROM Impostazioni WHERE Chiave='" & Replace(key, "'", "''") & "'"
				comando.ExecuteNonQuery()
				comando.CommandText = "INSERT INTO Impostazioni VALUES ('" & Replace(key, "'", "''") & "','" & Replace(value, "'", "''") & "')"

				comando.ExecuteNonQuery()
				trans.Commit()
			Catch ex
				If Not trans Is Nothing AndAlso Not trans.Connection Is Nothing Then trans.Rollback()
				MessageBox.Show(ex.Message)
			End Try
			comando = Nothing
		End If

	End Sub

	Public Sub New(ByVal fname As String)
		filename = fname
		Call LoadFromFile(filename)
	End Sub

	Private Sub Serialize()
		Dim myWriter As IO.StreamWriter
		Dim myArry

		myWriter = New IO.StreamWriter(filename)

		For Each myArry In colLocImp
			myWriter.WriteLine(myArry(0) & "=" & myArry(1))
		Next

		myWriter.Close()
		myWriter = Nothing
	End Sub
	Public Sub LoadFromFile(ByVal fname As String)
		Dim myReader As IO.StreamReader
		Dim riga As String
		Dim testo
		colLocImp = New Collection
		If Dir(fname) = "" Then Exit Sub

		Try
			myReader = New IO.StreamReader(fname)
			Do
				riga = myReader.ReadLine
				If Not riga Is Nothing Then
					' The limit of 2 keeps any further '=' inside the value, e.g. "a=b=c" gives
					' key "a" and value "b=c".
					testo = Split(riga, "=", 2)

					Try
						' A repeated key makes Add throw ArgumentException, which is swallowed, so
						' the first occurrence in the file wins.
						colLocImp.Add(testo, testo(0))
					Catch dup As ArgumentException
					End Try
				End If
			Loop While Not riga Is Nothing
			myReader.Close()
			myReader = Nothing
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		Finally
			If Not myReader Is Nothing Then myReader.Close()
		End Try
	End Sub
	Private Function PrendiCampo(ByVal tabella As String, ByVal campo As String, ByVal where As String) As String
		Dim comando As New SqlClient.SqlCommand
		Dim ris As String
		Dim exc As SqlClient.SqlException

		comando.Connection = db
		comando.CommandText = "SELECT " & campo & " FROM " & tabella & " WHERE " & where
		Try
			' ExecuteScalar gives Nothing when no row matches; a SQL error is shown and Nothing is
			' returned as well.
			ris = comando.ExecuteScalar
		Catch exc
			MessageBox.Show(exc.Message)
		End Try
		comando = Nothing
		Return ris

	End Function

End Class
