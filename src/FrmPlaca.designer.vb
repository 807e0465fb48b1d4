<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlaca
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlaca))
        Me.pctplataforma = New System.Windows.Forms.PictureBox()
        Me.pctled7 = New System.Windows.Forms.PictureBox()
        Me.pctled6 = New System.Windows.Forms.PictureBox()
        Me.pctled5 = New System.Windows.Forms.PictureBox()
        Me.pctled4 = New System.Windows.Forms.PictureBox()
        Me.pctled3 = New System.Windows.Forms.PictureBox()
        Me.pctled2 = New System.Windows.Forms.PictureBox()
        Me.pctled1 = New System.Windows.Forms.PictureBox()
        Me.pctled0 = New System.Windows.Forms.PictureBox()
        Me.pctledpower = New System.Windows.Forms.PictureBox()
        Me.lblanalog1 = New System.Windows.Forms.Label()
        Me.lblanalog2 = New System.Windows.Forms.Label()
        Me.lblanalog3 = New System.Windows.Forms.Label()
        Me.lbldig1 = New System.Windows.Forms.Label()
        Me.lbldig2 = New System.Windows.Forms.Label()
        Me.lbldig3 = New System.Windows.Forms.Label()
        Me.lbldig4 = New System.Windows.Forms.Label()
        Me.pctdig1 = New System.Windows.Forms.PictureBox()
        Me.pctdig2 = New System.Windows.Forms.PictureBox()
        Me.pctdig3 = New System.Windows.Forms.PictureBox()
        Me.pctdig4 = New System.Windows.Forms.PictureBox()
        Me.pctreset = New System.Windows.Forms.PictureBox()
        CType(Me.pctplataforma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctled0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctledpower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctdig1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctdig2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctdig3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctdig4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctplataforma
        '
        Me.pctplataforma.Image = CType(resources.GetObject("pctplataforma.Image"), System.Drawing.Image)
        Me.pctplataforma.Location = New System.Drawing.Point(0, 0)
        Me.pctplataforma.Name = "pctplataforma"
        Me.pctplataforma.Size = New System.Drawing.Size(367, 237)
        Me.pctplataforma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctplataforma.TabIndex = 0
        Me.pctplataforma.TabStop = False
        '
        'pctled7
        '
        Me.pctled7.Image = CType(resources.GetObject("pctled7.Image"), System.Drawing.Image)
        Me.pctled7.Location = New System.Drawing.Point(89, 31)
        Me.pctled7.Name = "pctled7"
        Me.pctled7.Size = New System.Drawing.Size(8, 20)
        Me.pctled7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled7.TabIndex = 1
        Me.pctled7.TabStop = False
        '
        'pctled6
        '
        Me.pctled6.Image = CType(resources.GetObject("pctled6.Image"), System.Drawing.Image)
        Me.pctled6.Location = New System.Drawing.Point(99, 31)
        Me.pctled6.Name = "pctled6"
        Me.pctled6.Size = New System.Drawing.Size(8, 20)
        Me.pctled6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled6.TabIndex = 2
        Me.pctled6.TabStop = False
        '
        'pctled5
        '
        Me.pctled5.Image = CType(resources.GetObject("pctled5.Image"), System.Drawing.Image)
        Me.pctled5.Location = New System.Drawing.Point(109, 31)
        Me.pctled5.Name = "pctled5"
        Me.pctled5.Size = New System.Drawing.Size(8, 20)
        Me.pctled5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled5.TabIndex = 3
        Me.pctled5.TabStop = False
        '
        'pctled4
        '
        Me.pctled4.Image = CType(resources.GetObject("pctled4.Image"), System.Drawing.Image)
        Me.pctled4.Location = New System.Drawing.Point(119, 31)
        Me.pctled4.Name = "pctled4"
        Me.pctled4.Size = New System.Drawing.Size(8, 20)
        Me.pctled4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled4.TabIndex = 4
        Me.pctled4.TabStop = False
        '
        'pctled3
        '
        Me.pctled3.Image = CType(resources.GetObject("pctled3.Image"), System.Drawing.Image)
        Me.pctled3.Location = New System.Drawing.Point(129, 31)
        Me.pctled3.Name = "pctled3"
        Me.pctled3.Size = New System.Drawing.Size(8, 20)
        Me.pctled3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled3.TabIndex = 5
        Me.pctled3.TabStop = False
        '
        'pctled2
        '
        Me.pctled2.Image = CType(resources.GetObject("pctled2.Image"), System.Drawing.Image)
        Me.pctled2.Location = New System.Drawing.Point(140, 31)
        Me.pctled2.Name = "pctled2"
        Me.pctled2.Size = New System.Drawing.Size(8, 20)
        Me.pctled2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled2.TabIndex = 6
        Me.pctled2.TabStop = False
        '
        'pctled1
        '
        Me.pctled1.Image = CType(resources.GetObject("pctled1.Image"), System.Drawing.Image)
        Me.pctled1.Location = New System.Drawing.Point(150, 31)
        Me.pctled1.Name = "pctled1"
        Me.pctled1.Size = New System.Drawing.Size(8, 20)
        Me.pctled1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled1.TabIndex = 7
        Me.pctled1.TabStop = False
        '
        'pctled0
        '
        Me.pctled0.Image = CType(resources.GetObject("pctled0.Image"), System.Drawing.Image)
        Me.pctled0.Location = New System.Drawing.Point(160, 31)
        Me.pctled0.Name = "pctled0"
        Me.pctled0.Size = New System.Drawing.Size(8, 20)
        Me.pctled0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctled0.TabIndex = 8
        Me.pctled0.TabStop = False
        '
        'pctledpower
        '
        Me.pctledpower.Image = CType(resources.GetObject("pctledpower.Image"), System.Drawing.Image)
        Me.pctledpower.Location = New System.Drawing.Point(202, 25)
        Me.pctledpower.Name = "pctledpower"
        Me.pctledpower.Size = New System.Drawing.Size(21, 9)
        Me.pctledpower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctledpower.TabIndex = 9
        Me.pctledpower.TabStop = False
        Me.pctledpower.Visible = False
        '
        'lblanalog1
        '
        Me.lblanalog1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblanalog1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblanalog1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblanalog1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblanalog1.ForeColor = System.Drawing.Color.Black
        Me.lblanalog1.Location = New System.Drawing.Point(23, 100)
        Me.lblanalog1.Name = "lblanalog1"
        Me.lblanalog1.Size = New System.Drawing.Size(25, 14)
        Me.lblanalog1.TabIndex = 10
        Me.lblanalog1.Text = "???"
        Me.lblanalog1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblanalog1.Visible = False
        '
        'lblanalog2
        '
        Me.lblanalog2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblanalog2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblanalog2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblanalog2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblanalog2.ForeColor = System.Drawing.Color.Black
        Me.lblanalog2.Location = New System.Drawing.Point(23, 172)
        Me.lblanalog2.Name = "lblanalog2"
        Me.lblanalog2.Size = New System.Drawing.Size(25, 14)
        Me.lblanalog2.TabIndex = 11
        Me.lblanalog2.Text = "???"
        Me.lblanalog2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblanalog2.Visible = False
        '
        'lblanalog3
        '
        Me.lblanalog3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblanalog3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblanalog3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblanalog3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblanalog3.ForeColor = System.Drawing.Color.Black
        Me.lblanalog3.Location = New System.Drawing.Point(97, 172)
        Me.lblanalog3.Name = "lblanalog3"
        Me.lblanalog3.Size = New System.Drawing.Size(25, 14)
        Me.lblanalog3.TabIndex = 12
        Me.lblanalog3.Text = "???"
        Me.lblanalog3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblanalog3.Visible = False
        '
        'lbldig1
        '
        Me.lbldig1.AutoSize = True
        Me.lbldig1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldig1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldig1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbldig1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldig1.ForeColor = System.Drawing.Color.Black
        Me.lbldig1.Location = New System.Drawing.Point(158, 161)
        Me.lbldig1.Name = "lbldig1"
        Me.lbldig1.Size = New System.Drawing.Size(12, 14)
        Me.lbldig1.TabIndex = 13
        Me.lbldig1.Text = "?"
        Me.lbldig1.Visible = False
        '
        'lbldig2
        '
        Me.lbldig2.AutoSize = True
        Me.lbldig2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldig2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldig2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbldig2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldig2.ForeColor = System.Drawing.Color.Black
        Me.lbldig2.Location = New System.Drawing.Point(168, 161)
        Me.lbldig2.Name = "lbldig2"
        Me.lbldig2.Size = New System.Drawing.Size(12, 14)
        Me.lbldig2.TabIndex = 14
        Me.lbldig2.Text = "?"
        Me.lbldig2.Visible = False
        '
        'lbldig3
        '
        Me.lbldig3.AutoSize = True
        Me.lbldig3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldig3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldig3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbldig3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldig3.ForeColor = System.Drawing.Color.Black
        Me.lbldig3.Location = New System.Drawing.Point(178, 161)
        Me.lbldig3.Name = "lbldig3"
        Me.lbldig3.Size = New System.Drawing.Size(12, 14)
        Me.lbldig3.TabIndex = 15
        Me.lbldig3.Text = "?"
        Me.lbldig3.Visible = False
        '
        'lbldig4
        '
        Me.lbldig4.AutoSize = True
        Me.lbldig4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldig4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldig4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbldig4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldig4.ForeColor = System.Drawing.Color.Black
        Me.lbldig4.Location = New System.Drawing.Point(187, 161)
        Me.lbldig4.Name = "lbldig4"
        Me.lbldig4.Size = New System.Drawing.Size(12, 14)
        Me.lbldig4.TabIndex = 16
        Me.lbldig4.Text = "?"
        Me.lbldig4.Visible = False
        '
        'pctdig1
        '
        Me.pctdig1.Image = CType(resources.GetObject("pctdig1.Image"), System.Drawing.Image)
        Me.pctdig1.Location = New System.Drawing.Point(228, 164)
        Me.pctdig1.Name = "pctdig1"
        Me.pctdig1.Size = New System.Drawing.Size(30, 31)
        Me.pctdig1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctdig1.TabIndex = 17
        Me.pctdig1.TabStop = False
        '
        'pctdig2
        '
        Me.pctdig2.Image = CType(resources.GetObject("pctdig2.Image"), System.Drawing.Image)
        Me.pctdig2.Location = New System.Drawing.Point(273, 194)
        Me.pctdig2.Name = "pctdig2"
        Me.pctdig2.Size = New System.Drawing.Size(30, 31)
        Me.pctdig2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctdig2.TabIndex = 18
        Me.pctdig2.TabStop = False
        '
        'pctdig3
        '
        Me.pctdig3.Image = CType(resources.GetObject("pctdig3.Image"), System.Drawing.Image)
        Me.pctdig3.Location = New System.Drawing.Point(273, 131)
        Me.pctdig3.Name = "pctdig3"
        Me.pctdig3.Size = New System.Drawing.Size(30, 31)
        Me.pctdig3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctdig3.TabIndex = 19
        Me.pctdig3.TabStop = False
        '
        'pctdig4
        '
        Me.pctdig4.Image = CType(resources.GetObject("pctdig4.Image"), System.Drawing.Image)
        Me.pctdig4.Location = New System.Drawing.Point(317, 165)
        Me.pctdig4.Name = "pctdig4"
        Me.pctdig4.Size = New System.Drawing.Size(30, 31)
        Me.pctdig4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctdig4.TabIndex = 20
        Me.pctdig4.TabStop = False
        '
        'pctreset
        '
        Me.pctreset.Image = CType(resources.GetObject("pctreset.Image"), System.Drawing.Image)
        Me.pctreset.Location = New System.Drawing.Point(23, 23)
        Me.pctreset.Name = "pctreset"
        Me.pctreset.Size = New System.Drawing.Size(30, 31)
        Me.pctreset.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctreset.TabIndex = 21
        Me.pctreset.TabStop = False
        '
        'FrmPlaca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(367, 237)
        Me.Controls.Add(Me.pctreset)
        Me.Controls.Add(Me.pctdig4)
        Me.Controls.Add(Me.pctdig3)
        Me.Controls.Add(Me.pctdig2)
        Me.Controls.Add(Me.pctdig1)
        Me.Controls.Add(Me.lbldig4)
        Me.Controls.Add(Me.lbldig3)
        Me.Controls.Add(Me.lbldig2)
        Me.Controls.Add(Me.lbldig1)
        Me.Controls.Add(Me.lblanalog3)
        Me.Controls.Add(Me.lblanalog2)
        Me.Controls.Add(Me.lblanalog1)
        Me.Controls.Add(Me.pctledpower)
        Me.Controls.Add(Me.pctled0)
        Me.Controls.Add(Me.pctled1)
        Me.Controls.Add(Me.pctled2)
        Me.Controls.Add(Me.pctled3)
        Me.Controls.Add(Me.pctled4)
        Me.Controls.Add(Me.pctled5)
        Me.Controls.Add(Me.pctled6)
        Me.Controls.Add(Me.pctled7)
        Me.Controls.Add(Me.pctplataforma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPlaca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Plataforma Inter-S Experimental"
        CType(Me.pctplataforma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctled0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctledpower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctdig1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctdig2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctdig3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctdig4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctplataforma As PictureBox
    Friend WithEvents pctled7 As PictureBox
    Friend WithEvents pctled6 As PictureBox
    Friend WithEvents pctled5 As PictureBox
    Friend WithEvents pctled4 As PictureBox
    Friend WithEvents pctled3 As PictureBox
    Friend WithEvents pctled2 As PictureBox
    Friend WithEvents pctled1 As PictureBox
    Friend WithEvents pctled0 As PictureBox
    Friend WithEvents pctledpower As PictureBox
    Friend WithEvents lblanalog1 As Label
    Friend WithEvents lblanalog2 As Label
    Friend WithEvents lblanalog3 As Label
    Friend WithEvents lbldig1 As Label
    Friend WithEvents lbldig2 As Label
    Friend WithEvents lbldig3 As Label
    Friend WithEvents lbldig4 As Label
    Friend WithEvents pctdig1 As PictureBox
    Friend WithEvents pctdig2 As PictureBox
    Friend WithEvents pctdig3 As PictureBox
    Friend WithEvents pctdig4 As PictureBox
    Friend WithEvents pctreset As PictureBox
End Class
