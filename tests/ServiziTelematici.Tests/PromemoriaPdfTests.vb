Imports System.Drawing.Imaging
Imports iTextSharp.text.pdf
Imports Xunit

''' <summary>The jobs that turn what the practice leaves in backup\ into PDF files for it to mail or keep: the
''' prescriptions' reminders (promemoria) and the certificate from their images, and an RTF document.</summary>
<Collection("ServiziTelematici")>
Public Class PromemoriaPdfTests
    ''' <summary>
    ''' Images are left in this folder and the PDFs are written to it.
    ''' </summary>
    Private Shared ReadOnly Backup As String = Path.Combine(Ambiente.Cartella, "backup")

    Public Sub New(ambiente As Ambiente)
    End Sub

    ''' <summary>
    ''' A 585 by 370 white JPEG, with its own file name drawn on it, saved under that name.
    ''' </summary>
    Private Shared Sub Immagine(nome As String)
        Using b As New Bitmap(585, 370), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.DrawString(nome, SystemFonts.DefaultFont, Brushes.Black, 20, 20)
            b.Save(Path.Combine(Backup, nome), ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' An old output file is deleted first, so a PDF from an earlier run cannot pass the test. The
    ''' run must return 0 without showing the main window.
    ''' </summary>
    Private Shared Function Pdf(nome As String, argomento As String) As String
        Dim documento = Path.Combine(Backup, nome)
        If File.Exists(documento) Then File.Delete(documento)
        Dim principale As Boolean
        Assert.Equal(0, Ambiente.Avvia(argomento, principale))
        Assert.False(principale)
        Return documento
    End Function

    <Fact>
    Public Sub EMAIL_UnaPaginaPerPromemoria()
        Immagine("Promemoria7.jpg")
        ' The numbers 7 and 8 match "#7#8" in the argument, one page for each.
        Immagine("Promemoria8.jpg")

        ' The eight characters after the tag are the owner password; 12345678 means none.
        Dim documento = Pdf("Promemoria.pdf", "-EsciM|EMAIL12345678#7#8")

        Using r As New PdfReader(documento)
            Assert.Equal(2, r.NumberOfPages)
            Assert.False(r.IsEncrypted())
        End Using
    End Sub

    <Fact>
    Public Sub EMAIC_CertificatoProtettoDallaPassword()
        Immagine("Certificato.JPG")

        ' The characters after EMAIC are the password.
        Dim documento = Pdf("Certificato.pdf", "-EsciM|EMAICsegreta1")

        ' Without the password, opening the PDF throws.
        Assert.ThrowsAny(Of Exception)(Function() New PdfReader(documento))
        Using r As New PdfReader(documento, Text.Encoding.ASCII.GetBytes("segreta1"))
            Assert.Equal(1, r.NumberOfPages)
            Assert.True(r.IsEncrypted())
        End Using
    End Sub

    <Fact>
    Public Sub EMAIS_PromemoriaSalvatiColCodiceFiscale()
        Immagine("Promemoria5.jpg")

        ' The tax code and number after the tag give the output file's name.
        Dim documento = Pdf("Promemoria_BNCLRA80A41H501X_5.pdf", "-EsciM|EMAIS BNCLRA80A41H501X#5")

        Using r As New PdfReader(documento)
            Assert.Equal(1, r.NumberOfPages)
        End Using
    End Sub

    <Fact>
    Public Sub RTFtoPDF_ConvertePaginandoIlDocumento()
        ' Each \par ends a paragraph, and 80 of them spread the text over two pages.
        Dim righe = Enumerable.Range(1, 80).Select(Function(i) "Riga " & i & " del referto, citt\'e0 di Roma\par")
        File.WriteAllText(Path.Combine(Backup, "referto.rtf"), "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0 Times New Roman;}}\f0\fs24 " & String.Join(" ", righe) & "}")

        Dim documento = Pdf("referto.pdf", "-EsciM|RTFtoPDF|referto.rtf")

        Using r As New PdfReader(documento)
            Assert.Equal(2, r.NumberOfPages)
            ' Page 2's content, read as code page 1252, contains the footer text with an empty
            ' total.
            Assert.Contains("(Page 2 of )", Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(2)))
        End Using
    End Sub
End Class
