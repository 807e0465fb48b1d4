Imports System.Drawing.Printing

''' <summary>
''' Imprimir: previews the algorithm of FrmINTERS.txtalg as it will be printed and prints it,
''' page after page, on the default printer.
''' </summary>
Public Class frmImprimir
    Inherits System.Windows.Forms.Form

    Friend WithEvents Documento As New PrintDocument
    Friend WithEvents btnimprimir As New Button With {.Text = "Imprimir", .Dock = DockStyle.Bottom, .Height = 30}
    Friend Previa As New PrintPreviewControl With {.Dock = DockStyle.Fill, .Zoom = 0.75}
    Dim Fonte As New Font("Courier New", 10)
    Dim Linhas() As String
    Dim Proxima As Integer

    Public Sub New()
        Me.Text = "Imprimir"
        Me.ClientSize = New Size(680, 760)
        Me.Controls.Add(Previa)
        Me.Controls.Add(btnimprimir)
    End Sub

    Private Sub frmImprimir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Documento.DocumentName = nomearq
        Previa.Document = Documento
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        ' The preview leaves its own controller on the document: printing goes through the standard one.
        Documento.PrintController = New StandardPrintController
        Documento.Print()
        Me.Close()
    End Sub

    Private Sub Documento_BeginPrint(sender As Object, e As PrintEventArgs) Handles Documento.BeginPrint
        Linhas = FrmINTERS.txtalg.Text.Split(ControlChars.Lf)
        Proxima = 0
    End Sub

    ''' <summary>Fills the page's margins with the next lines and asks for another page while lines remain.</summary>
    Private Sub Documento_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Documento.PrintPage
        Dim altura As Single = Fonte.GetHeight(e.Graphics)
        Dim y As Single = e.MarginBounds.Top
        While Proxima < Linhas.Length AndAlso y + altura <= e.MarginBounds.Bottom
            e.Graphics.DrawString(Linhas(Proxima), Fonte, Brushes.Black, e.MarginBounds.Left, y)
            y += altura
            Proxima += 1
        End While
        e.HasMorePages = Proxima < Linhas.Length
    End Sub
End Class
