Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports System.Text
Imports System.Collections.ObjectModel




''' <summary>
''' All work is done in the constructor: it calls listaEsentiPerReddito, filters and trims each
''' exemption record, keeps one entry per fiscal-code/exemption-code pair in ListaPatologia, and
''' writes the same rows to a SYLK file that is then converted to .xls. Service error codes, an
''' empty list or any exception end the whole application with End.
''' </summary>
Public Class clsEsenzioniPatologia

	Public ListaPatologia As New Collection

	Sub New()
		Dim i, cont As Integer
		Dim risultatoDTO As wsEsentiReddito.ListaEsentiRedditoDTO
		Dim IstanzaESENZIONIPATOLOGIA As New clsEsenzionePatologia
		Dim ws As New wsEsentiReddito.ListaEsentiRedditoServiceClient
		Dim OK_DA_SCRIVERE As Boolean
		Dim PAG_NUM_PATO As String = ""
		Dim COD_ESE_PATO As String = ""
		' Maps each key to its spreadsheet row, so a replaced entry writes its cells to the same
		' row again instead of adding a new row.
		Dim righe As New Dictionary(Of String, Integer)
		Dim riga As Integer
		' The server certificate is accepted only when validation reported no policy errors; it is
		' set process-wide on ServicePointManager.
		Dim address As New RemoteCertificateValidationCallback(Function(sender, certificate, chain, errori) errori = SslPolicyErrors.None)

		Try
			Net.ServicePointManager.ServerCertificateValidationCallback = address
			ws.ClientCredentials.UserName.UserName = gCodIdentificativo
			ws.ClientCredentials.UserName.Password = gPassword
			' The scope lets a Basic Authorization header be attached to the outgoing HTTP request
			' alongside the client credentials.
			Using scope As New OperationContextScope(ws.InnerChannel)

				' Add the httpRequestProperty to the OutgoingMessageProperties of the current operation context with a specific key value as header name.
				Dim httpRequestProperty As HttpRequestMessageProperty = New HttpRequestMessageProperty
				OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, httpRequestProperty)

				Dim authEncoding As ASCIIEncoding = New ASCIIEncoding
				httpRequestProperty.Headers.Add(Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(authEncoding.GetBytes(gCodIdentificativo & ":" & gPassword)))



				Dim sistemaTSLoginDTO As New wsEsentiReddito.ListaEsentiRedditoDTO
				risultatoDTO = ws.listaEsentiPerReddito()

				' End stops the whole process, not only this constructor.
				If risultatoDTO.codiceErrore = "7012" Then
					MsgBox("Attenzione: hai superato il limite mensile di scarico degli aggiornamenti delle esenzioni.", vbCritical)
					End
					Exit Sub
				End If

				If risultatoDTO.codiceErrore = "7008" Then
					MsgBox("Attenzione: il Web Service del SistemaTS non risponde, pertanto è impossibile effettuare lo scarico degli aggiornamenti delle esenzioni." & vbCrLf & "Si prega di riprovare più tardi.", vbCritical)
					End
					Exit Sub
				End If

				' An empty list takes the Else branch, which warns and ends the application.
				cont = risultatoDTO.assistitiEsenti.Length
				If cont > 0 Then
					' Old output is deleted first, because the writer below opens in append mode.
					If Dir(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk", vbNormal) <> "" Then
						IO.File.Delete(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk")
					End If
					If Dir(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.xls", vbNormal) <> "" Then
						System.IO.File.Delete(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.xls")
					End If
					Dim sw As New IO.StreamWriter(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk", True)
					' SYLK header record; row 1 holds the six column titles, so data rows start at
					' row 2.
					sw.WriteLine("ID;PWXL;N;E")
					sw.WriteLine("C;Y1;X1;K""Nome""")
					sw.WriteLine("C;Y1;X2;K""Cognome""")
					sw.WriteLine("C;Y1;X3;K""Codice Fiscale""")
					sw.WriteLine("C;Y1;X4;K""Esenzione""")
					sw.WriteLine("C;Y1;X5;K""Data Inizio""")
					sw.WriteLine("C;Y1;X6;K""Data Fine""")
					cont = 0

					For i = 0 To risultatoDTO.assistitiEsenti.Length - 1
						OK_DA_SCRIVERE = False
						PAG_NUM_PATO = ""
						COD_ESE_PATO = ""
						' A record is kept only if the date in the first 10 characters of dataDa's
						' text is today or earlier and its code is not E05.
						If CDate(Trim(risultatoDTO.assistitiEsenti(i).dataDa.ToString.Substring(0, 10))) <= Date.Today And Not Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione) = "E05" Then
							' The stored code length depends on its second character: a digit
							' keeps 3 characters; otherwise 5 if the code starts with R, else 4.
							' E.g. "A1B2C3" becomes "A1B", "RXYZ12" becomes "RXYZ1" and "OXYZ12"
							' becomes "OXYZ".
							If Not IsNumeric(Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 2, 1)) Then
								If Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1) = "R" Then
									PAG_NUM_PATO = Trim(risultatoDTO.assistitiEsenti(i).codiceFiscaleAss & "-" & Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 5))
									COD_ESE_PATO = Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 5)
								Else
									PAG_NUM_PATO = Trim(risultatoDTO.assistitiEsenti(i).codiceFiscaleAss & "-" & Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 4))
									COD_ESE_PATO = Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 4)

								End If
							Else
								PAG_NUM_PATO = Trim(risultatoDTO.assistitiEsenti(i).codiceFiscaleAss & "-" & Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 3))
								COD_ESE_PATO = Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 3)

							End If
							If PAG_NUM_PATO <> "" And COD_ESE_PATO <> "" Then
								' Only full codes of exactly six trimmed characters starting with
								' R, O or a digit are kept; any other code leaves OK_DA_SCRIVERE
								' False and the record is dropped.
								If Len(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione)) = 6 And (Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1) = "R" Or Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1) = "O" Or IsNumeric(Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1))) Then
									If Not ListaPatologia.Contains(PAG_NUM_PATO) Then
										OK_DA_SCRIVERE = True
									Else
										Dim patologia As clsEsenzionePatologia
										patologia = CType(ListaPatologia.Item(PAG_NUM_PATO), clsEsenzionePatologia)
										' For a key already present, the new record replaces the
										' old one only when the stored end date is on or before
										' this record's dataA; otherwise the first one stays.
										If CDate(patologia.DataFinePatologia) <= CDate(risultatoDTO.assistitiEsenti(i).dataA) Then
											ListaPatologia.Remove(PAG_NUM_PATO)
											OK_DA_SCRIVERE = True
										Else
											OK_DA_SCRIVERE = False
										End If
									End If
								End If

								If OK_DA_SCRIVERE Then
									If righe.ContainsKey(PAG_NUM_PATO) Then
										riga = righe(PAG_NUM_PATO)
									Else
										' cont counts distinct keys, and riga = cont + 1 skips the
										' header row, so the first key goes to row 2 and the third
										' to row 4.
										cont += 1
										riga = cont + 1
										righe.Add(PAG_NUM_PATO, riga)
									End If
									If Len(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione)) = 6 And (Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1) = "R" Or Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1) = "O" Or IsNumeric(Mid(Trim(risultatoDTO.assistitiEsenti(i).codiceEsenzione), 1, 1))) Then
										IstanzaESENZIONIPATOLOGIA = New clsEsenzionePatologia
										IstanzaESENZIONIPATOLOGIA.NomePatologia = Trim(risultatoDTO.assistitiEsenti(i).nome)
										IstanzaESENZIONIPATOLOGIA.CognomePatologia = Trim(risultatoDTO.assistitiEsenti(i).cognome)
										IstanzaESENZIONIPATOLOGIA.CodiceFiscalePatologia = Trim(risultatoDTO.assistitiEsenti(i).codiceFiscaleAss)
										IstanzaESENZIONIPATOLOGIA.codiceEsenzionePatologia = COD_ESE_PATO

										IstanzaESENZIONIPATOLOGIA.DataInizioPatologia = DateAdd(DateInterval.Day, 1, CDate(Trim(risultatoDTO.assistitiEsenti(i).dataDa.ToString.Substring(0, 10))))
										IstanzaESENZIONIPATOLOGIA.DataInizioPatologia = CDate(Trim(risultatoDTO.assistitiEsenti(i).dataDa.ToString.Substring(0, 10)))
										If Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(6, 4)) = "9999" Then
											IstanzaESENZIONIPATOLOGIA.DataFinePatologia = CDate(Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(0, 10)))
										Else
											IstanzaESENZIONIPATOLOGIA.DataFinePatologia = CDate(Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(0, 10)))

										End If

										' The key is never present here, since OK_DA_SCRIVERE is
										' set only after Contains was False or Remove ran.
										ListaPatologia.Add(IstanzaESENZIONIPATOLOGIA, PAG_NUM_PATO)

										' Each cell is a SYLK C record with row Y and column X and
										' a quoted K value; dates are written in the current
										' culture's text form.
										sw.WriteLine("C;Y" & riga & ";" & "X1;K""" & Trim(risultatoDTO.assistitiEsenti(i).nome) & """")
										sw.WriteLine("C;Y" & riga & ";" & "X2;K""" & Trim(risultatoDTO.assistitiEsenti(i).cognome) & """")
										sw.WriteLine("C;Y" & riga & ";" & "X3;K""" & Trim(risultatoDTO.assistitiEsenti(i).codiceFiscaleAss) & """")
										sw.WriteLine("C;Y" & riga & ";" & "X4;K""" & COD_ESE_PATO & """")
										sw.WriteLine("C;Y" & riga & ";" & "X5;K""" & CDate(Trim(risultatoDTO.assistitiEsenti(i).dataDa.ToString.Substring(0, 10))) & """")
										If Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(6, 4)) = "9999" Then

											sw.WriteLine("C;Y" & riga & ";" & "X6;K""" & CDate(Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(0, 10))) & """")
										Else

											sw.WriteLine("C;Y" & riga & ";" & "X6;K""" & CDate(Trim(risultatoDTO.assistitiEsenti(i).dataA.ToString.Substring(0, 10))) & """")
										End If
									End If
								End If
							End If
						End If
					Next
					' E ends the SYLK file, and the writer is closed before the conversion reads
					' it.
					sw.WriteLine("E")
					sw.Close()
					IstanzaESENZIONIPATOLOGIA = Nothing

					' The .slk is converted into the .xls path, after which the intermediate .slk
					' is deleted.
					If Dir(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk", vbNormal) = "" Then GoTo FineSub
					Call PassaggioSLKtoXLS(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk", My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.xls")
					System.IO.File.Delete(My.Application.Info.DirectoryPath + "\Lista_MEF_Patologia.slk")
				Else
					MsgBox("Attenzione: l'aggiornamento richiesto non è al momento disponibile sul sito del ministero (MEF - SistemaTS)." & vbCrLf & "Si prega di riprovare successivamente, oppure chiamare il numero verde: 800030070 per segnalare l'anomalia.")
					End
					gEvento = 0
					Exit Sub
				End If
FineSub:
			End Using
		Catch ex As Exception
			' Any exception, including one from the service call, is shown in full and ends the
			' application.
			MsgBox("errore" + ex.ToString)
			End
		End Try
	End Sub

	Public Function AccettaTutto() As Object
		Return True
	End Function

End Class

''' <summary>
''' Plain holder of public string fields with no behaviour; callers fill and read them directly.
''' </summary>
Public Class clsMedico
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

End Class

Public Class clsSchedeGIDiabete

End Class

''' <summary>
''' Validates one XML file against one XSD by reading it to the end through an XmlReader whose
''' settings carry the schema; the Boolean result is kept in _isValid.
''' </summary>
Public Class XmlValidator
	''' <summary>
	''' Reset to True at each Validate call and set to False only when reading throws.
	''' </summary>
	Private _isValid As Boolean
	Private _stringBuilder As System.Text.StringBuilder

	Public Sub New()
		_isValid = True
		_stringBuilder = New System.Text.StringBuilder()
	End Sub

	Public ReadOnly Property ValidationErrors() As String
		Get
			' Returns an empty string if there are no errors
			Return _stringBuilder.ToString()
		End Get
	End Property

	''' <summary>
	''' Because a ValidationEventHandler is attached, schema violations go to that handler instead
	''' of being thrown, so only parse failures or other exceptions during Read make the result
	''' False.
	''' </summary>
	Public Function Validate(ByVal xmlPath As String, ByVal xsdPath As String, ByVal targetNameSpace As String)

		Dim schemaSet As XmlSchemaSet = New XmlSchemaSet()
		Dim readerSettings As XmlReaderSettings = New XmlReaderSettings()

		' The XSD is loaded and compiled here, outside the Try, so a missing or malformed schema
		' throws to the caller.
		readerSettings.Schemas.Add(targetNameSpace, xsdPath)


		' Validate the document as we read it
		readerSettings.ValidationType = ValidationType.Schema

		' Create the event handler that will receive a callback every time there is an error
		AddHandler readerSettings.ValidationEventHandler, AddressOf Reader_ValidationEventHandler

		Dim reader As XmlReader = XmlReader.Create(xmlPath, readerSettings)

		' Reset status
		_isValid = True

		' Read through the entire document.      
		' We don't need to do anything with the values read from the document, 
		' because validation occurs by default as the file is read.      
		Try
			' The loop body is empty, because reading each node to the end is what drives the
			' validation.
			Do While reader.Read()

			Loop

		Catch e As Exception
			' If there was a problem parsing the file (that is separate from validation) then we want
			' to catch the exception at this point, otherwise the exception may occur while
			' the file is being locked (until garbage collection occurs).

			_isValid = False
		End Try

		' The Catch swallows read errors, so the reader is always closed here and the file is
		' released.
		reader.Close()

		' Return validity
		Return _isValid
	End Function

	''' <summary>
	''' Warnings and errors both arrive here; neither branch records anything, so ValidationErrors
	''' and _isValid are unaffected.
	''' </summary>
	Shared Sub Reader_ValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)

		If (e.Severity = XmlSeverityType.Warning) Then
		ElseIf (e.Severity = XmlSeverityType.[Error]) Then

		End If

	End Sub
End Class
