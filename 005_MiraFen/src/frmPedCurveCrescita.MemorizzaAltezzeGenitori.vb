' Saves the heights of a child's parents entered on the growth-chart form, then refreshes the
' predicted height. Two kinds of storage are written. For a parent already in the archive
' (`PadreTrovato` or `MadreTrovata`), a differing height can overwrite their latest `Pressione`
' row after the user confirms. If either parent is not archived, both typed heights go into
' `TUNNER`, updating the existing row or inserting a new one. `TestoSql` escapes codes that are
' concatenated into SQL text.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    Private Sub cmdMemorizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMemorizza.Click
        Try
            ' A single command object serves every branch, so each branch resets the connection
            ' and text and clears the parameters before adding its own.
            Dim comm As New SqlCommand
            ' Both boxes must be filled. Otherwise nothing is saved and `VediPresuntaAltezza` is
            ' not called.
            If Not txtAltezzaMadre.Text = "" And Not txtAltezzaPadre.Text = "" Then
                If PadreTrovato Then
                    Dim ap As Double
                    ' `Val` gives 0 for an empty or non-numeric stored value. In that case any
                    ' nonzero entered height counts as different and triggers the prompt.
                    ap = Val(PrendiCampo("Pressione", "Altezza", "codice='" & TestoSql(CodicePadre) & "' order by data desc", sqlconnDB))
                    Dim pr As Integer
                    ' Both reads use the same filter and ordering. This is what lets `pr` identify
                    ' the row whose `Altezza` was just compared.
                    pr = Val(PrendiCampo("Pressione", "pr", "codice='" & TestoSql(CodicePadre) & "' order by data desc", sqlconnDB))
                    ' `CDbl` throws on text that is not a number. The Catch block then shows the
                    ' message and ends the program.
                    If Not ap = CDbl(txtAltezzaPadre.Text) Then
                        If MsgBox("Attenzione: l'altezza del Padre risulta diversa da quella archiviata nella funzione peso,pressione,altezza." & vbCrLf & _
                        "Vuoi archiviare il nuovo dato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            comm.CommandTimeout = 0
                            comm.Connection = sqlconnDB
                            ' Only the `Pressione` row with the fetched `pr` is changed, so older
                            ' measurements for the same code are left as they are. The timestamp
                            ' from `ImpostaData` is concatenated into the text, not passed as a
                            ' parameter.
                            comm.CommandText = "UPDATE pressione set altezza=@altezza,time_update=" & ImpostaData() & ", user_update=@userUpdate where codice=@codice and pr= " & pr
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@altezza", txtAltezzaPadre.Text)
                            comm.Parameters.AddWithValue("@userUpdate", DecodeCodMed())
                            comm.Parameters.AddWithValue("@codice", CodicePadre)
                            comm.ExecuteNonQuery()
                        End If
                    End If
                End If
                If MadreTrovata Then
                    Dim am As Double
                    am = Val(PrendiCampo("Pressione", "Altezza", "codice='" & TestoSql(CodiceMadre) & "' order by data desc", sqlconnDB))
                    Dim pr As Integer
                    pr = Val(PrendiCampo("Pressione", "pr", "codice='" & TestoSql(CodiceMadre) & "' order by data desc", sqlconnDB))
                    ' Same check as for the father. Both updates can run in one click, each after
                    ' its own confirmation.
                    If Not am = CDbl(txtAltezzaMadre.Text) Then
                        If MsgBox("Attenzione: l'altezza della Madre risulta diversa da quella archiviata nella funzione peso,pressione,altezza." & vbCrLf & _
                              "Vuoi archiviare il nuovo dato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            comm.CommandTimeout = 0
                            comm.Connection = sqlconnDB
                            comm.CommandText = "UPDATE pressione set altezza=@altezza,time_update=" & ImpostaData() & ", user_update=@userUpdate where codice=@codice and pr= " & pr
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@altezza", txtAltezzaMadre.Text)
                            comm.Parameters.AddWithValue("@userUpdate", DecodeCodMed())
                            comm.Parameters.AddWithValue("@codice", CodiceMadre)
                            comm.ExecuteNonQuery()
                        End If
                    End If
                End If
                ' This runs when at least one parent was not found in the archive, even if the
                ' other one was found and updated above.
                If Not PadreTrovato Or Not MadreTrovata Then
                    If MsgBox("Vuoi archiviare i dati?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Dim nrec As Double
                        ' Counts the `TUNNER` rows for `MyID` to choose between an UPDATE and an
                        ' INSERT.
                        nrec = PrendiCampo("TUNNER", "COUNT(*)", "CODICE=" & MyID, sqlconnDB)

                        If nrec > 0 Then
                            comm.CommandTimeout = 0
                            comm.Connection = sqlconnDB
                            comm.CommandText = "UPDATE TUNNER SET time_update=" & ImpostaData() & ", user_update=@userUpdate,ALTEZZAPADRE=@altezzaPadre, AltezzaMadre=@altezzaMadre where codice=@codice"
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@userUpdate", DecodeCodMed())
                            ' Replacing the comma with a period turns a decimal-comma entry such
                            ' as "1,75" into "1.75" before it is passed as text.
                            comm.Parameters.AddWithValue("@altezzaPadre", Replace(txtAltezzaPadre.Text, ",", "."))
                            comm.Parameters.AddWithValue("@altezzaMadre", Replace(txtAltezzaMadre.Text, ",", "."))
                            comm.Parameters.AddWithValue("@codice", CodiceMadre)
                            comm.ExecuteNonQuery()

                        Else
                            comm.CommandTimeout = 0
                            comm.Connection = sqlconnDB
                            ' For a parent who was found, the placeholder is replaced by an empty
                            ' string in the VALUES list, so only the missing parents' heights are
                            ' bound.
                            comm.CommandText = "INSERT INTO TUNNER VALUES(" & MyID & "," & FF & "," & IIf(PadreTrovato, "", "@altezzaPadre") & "," & IIf(MadreTrovata, "", "@altezzaMadre") & "," & ImpostaData() & ",@userUpdate)"
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@altezzaPadre", Replace(txtAltezzaPadre.Text, ",", "."))
                            comm.Parameters.AddWithValue("@altezzaMadre", Replace(txtAltezzaMadre.Text, ",", "."))
                            comm.Parameters.AddWithValue("@userUpdate", DecodeCodMed())
                            comm.ExecuteNonQuery()
                        End If

                    End If
                End If
                ' Recomputes the predicted height whether or not anything was saved, as long as
                ' both boxes were filled.
                VediPresuntaAltezza()
            End If
        Catch ex As Exception
            ' Any exception, including conversion or SQL errors, is shown to the user, and then
            ' `End` terminates the whole application.
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for example O'Neil
    ''' becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function TestoSql(ByVal valore As String) As String
        If valore Is Nothing Then Return valore
        Return valore.Replace("'", "''")
    End Function

End Class
