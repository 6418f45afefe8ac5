Imports SautinSoft

Module ConvertRTFtoPDF

	Public Sub ConvertireRTFtoPDF(ByVal nomefile As String)

		Dim f As New PdfMetamorphosis
		f.PageSettings.Orientation = PdfMetamorphosis.PageSetting.Orientations.Portrait
		'Write Page number and total pages.
		f.PageSettings.Numbering.Text = "Page {page} of {numpages}"

		If Not f Is Nothing Then
			' Convert RTF file to PDF file.
			Dim folder = My.Application.Info.DirectoryPath + "\backup\" & nomefile
			Dim PdfPath = IO.Path.ChangeExtension(folder, ".pdf")
			Dim ret = f.RtfToPdfConvertFile(folder, PdfPath)
			' A nonzero return code from the conversion is raised as an IOException naming the
			' source path.
			If ret <> 0 Then
				Throw New IO.IOException("RTF to PDF conversion failed (code " & ret.ToString() & "): " & folder)
			End If
		End If

	End Sub

End Module
