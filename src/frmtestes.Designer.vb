<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtestes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtestes))
        Me.btnexecutar = New System.Windows.Forms.Button()
        Me.txtcomando = New System.Windows.Forms.TextBox()
        Me.txtvar1 = New System.Windows.Forms.TextBox()
        Me.txtvar2 = New System.Windows.Forms.TextBox()
        Me.txtresult = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnexecutar
        '
        Me.btnexecutar.Location = New System.Drawing.Point(105, 372)
        Me.btnexecutar.Name = "btnexecutar"
        Me.btnexecutar.Size = New System.Drawing.Size(86, 32)
        Me.btnexecutar.TabIndex = 0
        Me.btnexecutar.Text = "Executar"
        Me.btnexecutar.UseVisualStyleBackColor = True
        '
        'txtcomando
        '
        Me.txtcomando.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomando.Location = New System.Drawing.Point(40, 29)
        Me.txtcomando.Multiline = True
        Me.txtcomando.Name = "txtcomando"
        Me.txtcomando.Size = New System.Drawing.Size(438, 160)
        Me.txtcomando.TabIndex = 1
        '
        'txtvar1
        '
        Me.txtvar1.Location = New System.Drawing.Point(524, 34)
        Me.txtvar1.Name = "txtvar1"
        Me.txtvar1.Size = New System.Drawing.Size(67, 20)
        Me.txtvar1.TabIndex = 2
        '
        'txtvar2
        '
        Me.txtvar2.Location = New System.Drawing.Point(524, 69)
        Me.txtvar2.Name = "txtvar2"
        Me.txtvar2.Size = New System.Drawing.Size(67, 20)
        Me.txtvar2.TabIndex = 3
        '
        'txtresult
        '
        Me.txtresult.Location = New System.Drawing.Point(524, 169)
        Me.txtresult.Name = "txtresult"
        Me.txtresult.Size = New System.Drawing.Size(67, 20)
        Me.txtresult.TabIndex = 4
        '
        'frmtestes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 484)
        Me.Controls.Add(Me.txtresult)
        Me.Controls.Add(Me.txtvar2)
        Me.Controls.Add(Me.txtvar1)
        Me.Controls.Add(Me.txtcomando)
        Me.Controls.Add(Me.btnexecutar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtestes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T E S T E S"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnexecutar As System.Windows.Forms.Button
    Friend WithEvents txtcomando As System.Windows.Forms.TextBox
    Friend WithEvents txtvar1 As System.Windows.Forms.TextBox
    Friend WithEvents txtvar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtresult As System.Windows.Forms.TextBox
End Class
