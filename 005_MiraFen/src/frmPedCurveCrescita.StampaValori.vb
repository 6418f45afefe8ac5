' Exports the growth-measurement list shown on the form (weight, height, head circumference, BMI)
' to a landscape A4 PDF and opens it through the Windows shell. The click handler writes a centred
' doctor line, then builds one 13-column table. That table holds spacer rows and patient and
' standard rows spanning all columns, then a bold heading row, then one row per list item copied
' column by column. After the document and stream are closed, the path goes to StartDoc, which
' uses the shell's open verb. PrintDoc instead sends a path to the print verb. Both shell helpers
' end the application if ShellExecute throws.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click

        Try
            ' Landscape A4 with 2-point side margins, 30 points at the top and 10 at the bottom,
            ' leaving nearly the full page width for the 13 columns.
            Dim doc As New Document(PageSize.A4.Rotate(), 2.0F, 2.0F, 30.0F, 10.0F)
            ' Each export overwrites test.pdf in the program folder. FileShare.None fails if
            ' another process still holds the file, and the catch then reports the error.
            Dim file As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\test.pdf", FileMode.Create, FileAccess.Write, FileShare.None)
            ' The writer binds the document to the stream, and nothing is written until Open is
            ' called and content is added.
            Dim writer As PdfWriter = PdfWriter.GetInstance(doc, file)

            doc.Open()

            doc.Add(Chunk.NEWLINE)     'Salto linea

            ' Impostazione Font
            Dim title As iTextSharp.text.Font = FontFactory.GetFont("Arial", 14, iTextSharp.text.Font.BOLD)
            Dim tit_campi As iTextSharp.text.Font = FontFactory.GetFont("Arial", 10, iTextSharp.text.Font.NORMAL)
            Dim tit_campi_bould As iTextSharp.text.Font = FontFactory.GetFont("Arial", 8, iTextSharp.text.Font.BOLD)

            ' The doctor's details come from indir.gMedico and are centred above the table in the
            ' 10-point regular font.
            Dim para As New Paragraph("Stampato da DORDALIX" & " - " & "Dottor:" & indir.gMedico.nome & " - Cod. Reg. " & indir.gMedico.CodRegStampa & " " & indir.gMedico.ASLTxt & " DS" & indir.gMedico.Distretto, tit_campi)
            para.Alignment = Element.ALIGN_CENTER
            doc.Add(para)

            ' Riga vuota
            Dim Table As New PdfPTable(13)
            Table.HorizontalAlignment = Element.ALIGN_CENTER
            ' A borderless empty cell spanning all 13 columns fills a whole row, so adding this
            ' same cell again yields another blank spacer line each time.
            Dim table_Empty_row As New PdfPCell(New Phrase(""))
            table_Empty_row.HorizontalAlignment = Element.ALIGN_LEFT
            table_Empty_row.Border = PdfPCell.NO_BORDER
            table_Empty_row.Colspan = 13
            Table.AddCell(table_Empty_row)


            ' Patient data is read from labels on MDIMenuold, so that form must already show the
            ' selected patient, and apostrophes are removed from indir.MyID before printing.
            Dim Testata As New PdfPCell(New Phrase("Valori Misure: " & MDIMenuold.lblPaziente.Text & " - Codice Fiscale: " & Replace(indir.MyID, "'", "") & vbCrLf & "Data di nascita:" & MDIMenuold.lblDataNascita.Text & " - Età: " & MDIMenuold.lblEta.Text & " - Sesso: " & MDIMenuold.lblSesso.Text & vbCrLf & "Indirizzo: " & MDIMenuold.lblIndirizzo.Text))
            Testata.HorizontalAlignment = Element.ALIGN_LEFT
            Testata.Border = PdfPCell.NO_BORDER
            Testata.Colspan = 13
            Table.AddCell(Testata)
            Table.AddCell(table_Empty_row)
            Table.AddCell(table_Empty_row)

            Dim Testata_camp As New PdfPCell(New Phrase("Standard: " & CurvePerentili.Standard))
            Testata_camp.HorizontalAlignment = Element.ALIGN_CENTER
            Testata_camp.Border = PdfPCell.NO_BORDER
            Testata_camp.Colspan = 13
            Table.AddCell(Testata_camp)

            Table.AddCell(table_Empty_row)

            ' Scrittura testata
            Dim tit_campi_fontBold As iTextSharp.text.Font = FontFactory.GetFont("Arial", 8, iTextSharp.text.Font.BOLD)

            ' PdfPTable fills cells left to right and wraps after 13, so these 13 headings form
            ' exactly one row and must stay in the same order as the subitems below.
            Table.AddCell(New Phrase("Data", tit_campi_fontBold))
            Table.AddCell(New Phrase("Età", tit_campi_fontBold))
            Table.AddCell(New Phrase("Peso", tit_campi_fontBold))
            Table.AddCell(New Phrase("E-P", tit_campi_fontBold))
            Table.AddCell(New Phrase("Età 50° E-P", tit_campi_fontBold))
            Table.AddCell(New Phrase("Altezza", tit_campi_fontBold))
            Table.AddCell(New Phrase("E-A", tit_campi_fontBold))
            Table.AddCell(New Phrase("Età 50° E-A", tit_campi_fontBold))
            Table.AddCell(New Phrase("Cir. Cranica", tit_campi_fontBold))
            Table.AddCell(New Phrase("E-C", tit_campi_fontBold))
            Table.AddCell(New Phrase("BMI", tit_campi_fontBold))
            Table.AddCell(New Phrase("E-B", tit_campi_fontBold))
            Table.AddCell(New Phrase("P/A", tit_campi_fontBold))

            Dim tit_campi_font As iTextSharp.text.Font = FontFactory.GetFont("Arial", 8, iTextSharp.text.Font.NORMAL)
            Dim i As Integer = 1


            ' Each list row supplies subitems 0 to 12 in column order, and a row with fewer than
            ' 13 subitems throws, which makes the catch abandon the export. With an empty list
            ' only the headings are printed.
            For i = 0 To lstDatiCurve.Items.Count - 1

                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(0).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(1).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(2).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(3).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(4).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(5).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(6).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(7).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(8).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(9).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(10).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(11).Text, tit_campi_font))
                Table.AddCell(New Phrase(Me.lstDatiCurve.Items(i).SubItems(12).Text, tit_campi_font))

            Next
            ' Closing the document writes the finished PDF, so it must come before file.Close and
            ' before StartDoc opens the file.
            doc.Add(Table)

            doc.Close()
            file.Close()

            StartDoc(My.Application.Info.DirectoryPath & "\test.pdf")

        Catch exc As Exception
            ' Only the export is abandoned after the message.
            MsgBox(exc.Message)
            Exit Sub
        End Try
    End Sub

    Sub StartDoc(ByVal DocName As String)
        Dim rc As Long
        Dim exc As Exception

        Try
            Dim hWnd As IntPtr = indir.GetDesktopWindow()
            ' The desktop window is the parent and C:\ the working directory, and the "Open" verb
            ' launches whatever program is registered for .pdf files.
            rc = indir.ShellExecute(hWnd, "Open", DocName, "", "C:\", indir.SW_SHOWNORMAL)

            ' The return code always goes to indir.ShowShellErr here, whereas PrintDoc reports it
            ' only when asked.
            indir.ShowShellErr(rc)

        Catch exc

            ' After the message, End stops the whole application, not just this call.
            MsgBox(exc.Message)
            End

        End Try
    End Sub
    Function PrintDoc(ByVal DocName As String,
      Optional ByVal bShowErr As Boolean = False) As Long

        Dim rc As Long, exc As Exception
        Try

            ' Print the document
            Dim hWnd As IntPtr = GetDesktopWindow()
            ' The "Print" verb runs with the window hidden, so the registered handler prints
            ' without showing itself.
            rc = indir.ShellExecute(hWnd, "Print", DocName,
              "" & Chr(0), "C:\", indir.SW_HIDE)
            ' Errors are shown only when bShowErr is True, and the result is rc > HINSTANCE_ERROR
            ' converted to Long, so success returns -1 and failure 0.
            If bShowErr Then
                ' There was an error
                indir.ShowShellErr(rc)
            End If
            ' Let the Shell function report an error
            PrintDoc = (rc > HINSTANCE_ERROR)
        Catch exc
            ' As in StartDoc, an exception ends the program after the message.
            MsgBox(exc.Message)
            End
        End Try
    End Function

End Class
