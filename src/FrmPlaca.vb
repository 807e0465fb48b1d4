''' <summary>
''' On load, makes the seven labels children of the pctplataforma picture box.
''' </summary>
Public Class FrmPlaca

    Private Sub FrmPlaca_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reparented labels draw inside the picture box, and their Location values now count from
        ' its corner.
        lblanalog1.Parent = pctplataforma
        lblanalog2.Parent = pctplataforma
        lblanalog3.Parent = pctplataforma
        lbldig1.Parent = pctplataforma
        lbldig2.Parent = pctplataforma
        lbldig3.Parent = pctplataforma
        lbldig4.Parent = pctplataforma

    End Sub

End Class
