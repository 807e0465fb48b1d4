''' <summary>Sobre...: the program's name and version.</summary>
Public Class frmsobre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Placed at x 110 so its 60-pixel width is centred in the 280-pixel client area: 110 plus 30
    ''' gives 140, which is half of 280.
    ''' </summary>
    Friend WithEvents btnok As New Button With {.Text = "OK", .Location = New Point(110, 70), .Size = New Size(60, 24)}

    Public Sub New()
        Me.Text = "Sobre o Inter-S"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(280, 104)
        Me.Controls.Add(New Label With {.Text = "Inter-S Versão 3.0", .Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(0, 20), .Size = New Size(280, 30)})
        Me.Controls.Add(btnok)
        ' Pressing Enter clicks OK, which closes the dialog through btnok_Click.
        Me.AcceptButton = btnok
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Me.Close()
    End Sub
End Class
