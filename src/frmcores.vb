''' <summary>
''' Tabela de cores: each colour name that the run window accepts (FrmTela1.Cores), shown in the
''' colour of the palette that FrmTela1_Load sets for its number.
''' </summary>
Public Class frmcores
    Inherits System.Windows.Forms.Form

    Private ReadOnly Nomes() As String = {"PRETO / PRETA", "AZUL", "VERDE", "VERDE+", "VERMELHO / VERMELHA", "VIOLETA", "AMARELO / AMARELA", "PRATA", "CINZA", "CELESTE", "LIMA", "CIANO", "LARANJA", "ROSA", "OURO", "BRANCO / BRANCA"}
    Private ReadOnly Paleta() As Color = {Color.Black, Color.Blue, Color.Green, Color.LimeGreen, Color.Red, Color.Fuchsia, Color.Yellow, Color.Gainsboro, Color.Gray, Color.SkyBlue, Color.Lime, Color.LightSeaGreen, Color.Orange, Color.Pink, Color.Gold, Color.White}

    Public Sub New()
        Me.Text = "Tabela de cores"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ClientSize = New Size(260, 16 * 24 + 8)
        For n As Integer = 0 To 15
            Dim amostra As New Label With {.BackColor = Paleta(n), .BorderStyle = BorderStyle.FixedSingle, .Location = New Point(8, 8 + n * 24), .Size = New Size(40, 20)}
            Dim nome As New Label With {.Text = Nomes(n), .ForeColor = If(n = 15, Color.Black, Paleta(n)), .Location = New Point(56, 10 + n * 24), .AutoSize = True}
            Me.Controls.Add(amostra)
            Me.Controls.Add(nome)
        Next
    End Sub
End Class
