' Shows a scanned document image in a scrollable picture box and prints images from the program's
' docs folder. When indir.ContrattoFirmato is False, the form opens on page 1 of a four-page
' contract, and the previous and next buttons page through it. Otherwise it shows the image named
' after indir.CodiceMedico. Every print path loads an image into PicBox and then calls Print,
' because the shared OnPrintPage handler draws whatever PicBox holds at that moment.
Imports System.Drawing.Printing

Public Class frmFatture
    ''' <summary>
    ''' Current contract page, kept between 1 and 4 by the paging buttons; it is set only when the
    ''' contract is shown.
    ''' </summary>
    Dim pagina As Integer
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        VSB.Maximum = PicBox.Height - Me.ClientSize.Height
        ' Maximum is the picture height minus the form's client height, and VB converts the Double
        ' quotient to Integer by rounding. For example, Maximum 570 gives a LargeChange and
        ' SmallChange of 57. The bar's value stops at Maximum - LargeChange + 1, so Maximum then
        ' grows by LargeChange - 1 for the last position to show the bottom of the picture.
        VSB.LargeChange = VSB.Maximum / 10
        VSB.SmallChange = VSB.LargeChange
        VSB.Maximum += VSB.LargeChange - 1

        ' With the contract unsigned, the form starts on page 1 and shows the paging and contract
        ' buttons, and the page label reads 1/4.
        If Not indir.ContrattoFirmato Then              'Mostra Contratto firmato alla prima pagina
            PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-1.jpg")
            pagina = 1
            cmdPagPre.Visible = True
            cmdPagSucc.Visible = True
            lblpagina.Text = pagina & "/4"
            cmdContratto.Visible = True
        Else
            cmdPagPre.Visible = False
            cmdPagSucc.Visible = False
            lblpagina.Text = ""
            PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/" & indir.CodiceMedico & ".jpg")
        End If
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    Private Sub VSB_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VSB.Scroll
        ' Moving the box up by the bar's value scrolls the image, so a value of 0 shows its top.
        PicBox.Top = -VSB.Value
    End Sub

    Private Sub cmdFattura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFattura.Click

        Dim ObjsPrintDoc As PrintDocument = New PrintDocument()

        ' A visible contract button means a contract page may still be on screen, so the invoice
        ' image is loaded before printing.
        If cmdContratto.Visible = True Then
            PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/" & indir.CodiceMedico & ".jpg")
        End If

        AddHandler ObjsPrintDoc.PrintPage, AddressOf OnPrintPage

        ObjsPrintDoc.Print()

    End Sub

    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' Draws the image at offset (6, 3) in page units; HasMorePages stays False, so each Print
        ' yields one page.
        e.Graphics.DrawImage(PicBox.Image, 6, 3)

    End Sub

    Private Sub cmdPagPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPagPre.Click
        ' These guards keep pagina within 1 to 4, matching the files contratto-1 to contratto-4.
        If pagina > 1 Then
            pagina -= 1
            PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-" & pagina & ".jpg")
            lblpagina.Text = pagina & "/4"
        End If
    End Sub

    Private Sub cmdPagSucc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPagSucc.Click
        If pagina < 4 Then
            pagina += 1
            PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-" & pagina & ".jpg")
            lblpagina.Text = pagina & "/4"
        End If
    End Sub

    Private Sub cmdContratto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContratto.Click
        StampaContratto()
        ' Once the contract is printed, paging is hidden and only the invoice button is offered.
        cmdContratto.Visible = False
        cmdPagPre.Visible = False
        cmdPagSucc.Visible = False
        cmdFattura.Visible = True
    End Sub

    Private Sub StampaContratto()

        Dim ObjPrintDoc As PrintDocument = New PrintDocument()

        ' Each Print renders the image loaded just before it, so loading contract pages 1 to 4 and
        ' then the invoice sets the printed order, and PicBox ends up holding the invoice image.
        PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-1.jpg")
        AddHandler ObjPrintDoc.PrintPage, AddressOf OnPrintPage
        ObjPrintDoc.Print()
        PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-2.jpg")
        AddHandler ObjPrintDoc.PrintPage, AddressOf OnPrintPage
        ObjPrintDoc.Print()
        PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-3.jpg")
        AddHandler ObjPrintDoc.PrintPage, AddressOf OnPrintPage
        ObjPrintDoc.Print()
        PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/contratto-4.jpg")
        AddHandler ObjPrintDoc.PrintPage, AddressOf OnPrintPage
        ObjPrintDoc.Print()
        PicBox.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/docs/" & indir.CodiceMedico & ".jpg")
        AddHandler ObjPrintDoc.PrintPage, AddressOf OnPrintPage
        ObjPrintDoc.Print()

    End Sub

End Class
