<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmINTERS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmINTERS))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuArquivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnAbrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSalvar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnFim = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnIniciarEstruturacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnAlterarMargem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMargem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnLocalizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExecutar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiversos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFonte = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCores = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPIE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnSobre = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtalg = New System.Windows.Forms.RichTextBox()
        Me.pcterro = New System.Windows.Forms.GroupBox()
        Me.btnfechaerro = New System.Windows.Forms.Button()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtaux = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnovo = New System.Windows.Forms.ToolStripButton()
        Me.btnabrir = New System.Windows.Forms.ToolStripButton()
        Me.btnsalvar = New System.Windows.Forms.ToolStripButton()
        Me.btnimprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnestruturar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnexecutar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncores = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnajuda = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbporta = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbbaud = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.txtfonte = New System.Windows.Forms.TextBox()
        Me.grbloca = New System.Windows.Forms.GroupBox()
        Me.lblmsgloca = New System.Windows.Forms.Label()
        Me.btnsubst = New System.Windows.Forms.Button()
        Me.btnlocaprox = New System.Windows.Forms.Button()
        Me.txtsub = New System.Windows.Forms.TextBox()
        Me.txtloca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.pcterro.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grbloca.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuArquivo, Me.menuEditar, Me.mnExec, Me.mnDiversos, Me.SairToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(837, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuArquivo
        '
        Me.menuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnNovo, Me.mnAbrir, Me.mnSalvar, Me.ToolStripMenuItem2, Me.mnImprimir, Me.ToolStripMenuItem3, Me.mnFim})
        Me.menuArquivo.Name = "menuArquivo"
        Me.menuArquivo.Size = New System.Drawing.Size(61, 20)
        Me.menuArquivo.Text = "Arquivo"
        '
        'mnNovo
        '
        Me.mnNovo.Image = CType(resources.GetObject("mnNovo.Image"), System.Drawing.Image)
        Me.mnNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnNovo.Name = "mnNovo"
        Me.mnNovo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnNovo.Size = New System.Drawing.Size(201, 22)
        Me.mnNovo.Text = "Novo algoritmo"
        '
        'mnAbrir
        '
        Me.mnAbrir.Image = CType(resources.GetObject("mnAbrir.Image"), System.Drawing.Image)
        Me.mnAbrir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnAbrir.Name = "mnAbrir"
        Me.mnAbrir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnAbrir.Size = New System.Drawing.Size(201, 22)
        Me.mnAbrir.Text = "Abrir"
        '
        'mnSalvar
        '
        Me.mnSalvar.Image = CType(resources.GetObject("mnSalvar.Image"), System.Drawing.Image)
        Me.mnSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnSalvar.Name = "mnSalvar"
        Me.mnSalvar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnSalvar.Size = New System.Drawing.Size(201, 22)
        Me.mnSalvar.Text = "Salvar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(198, 6)
        '
        'mnImprimir
        '
        Me.mnImprimir.Image = CType(resources.GetObject("mnImprimir.Image"), System.Drawing.Image)
        Me.mnImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnImprimir.Name = "mnImprimir"
        Me.mnImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnImprimir.Size = New System.Drawing.Size(201, 22)
        Me.mnImprimir.Text = "Imprimir"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(198, 6)
        '
        'mnFim
        '
        Me.mnFim.Name = "mnFim"
        Me.mnFim.Size = New System.Drawing.Size(201, 22)
        Me.mnFim.Text = "Sair"
        '
        'menuEditar
        '
        Me.menuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnIniciarEstruturacao, Me.mnAlterarMargem, Me.ToolStripMenuItem1, Me.mnLocalizar})
        Me.menuEditar.Name = "menuEditar"
        Me.menuEditar.Size = New System.Drawing.Size(49, 20)
        Me.menuEditar.Text = "Editar"
        '
        'mnIniciarEstruturacao
        '
        Me.mnIniciarEstruturacao.Image = CType(resources.GetObject("mnIniciarEstruturacao.Image"), System.Drawing.Image)
        Me.mnIniciarEstruturacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnIniciarEstruturacao.Name = "mnIniciarEstruturacao"
        Me.mnIniciarEstruturacao.Size = New System.Drawing.Size(240, 22)
        Me.mnIniciarEstruturacao.Text = "Indentar o algoritmo"
        '
        'mnAlterarMargem
        '
        Me.mnAlterarMargem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnMargem0, Me.mnMargem1, Me.mnMargem2, Me.mnMargem3, Me.mnMargem4, Me.mnMargem5, Me.mnMargem6})
        Me.mnAlterarMargem.Name = "mnAlterarMargem"
        Me.mnAlterarMargem.Size = New System.Drawing.Size(240, 22)
        Me.mnAlterarMargem.Text = "Alterar o recuo para indentação"
        '
        'mnMargem0
        '
        Me.mnMargem0.CheckOnClick = True
        Me.mnMargem0.Name = "mnMargem0"
        Me.mnMargem0.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem0.Text = "0"
        '
        'mnMargem1
        '
        Me.mnMargem1.CheckOnClick = True
        Me.mnMargem1.Name = "mnMargem1"
        Me.mnMargem1.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem1.Text = "1"
        '
        'mnMargem2
        '
        Me.mnMargem2.CheckOnClick = True
        Me.mnMargem2.Name = "mnMargem2"
        Me.mnMargem2.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem2.Text = "2"
        '
        'mnMargem3
        '
        Me.mnMargem3.Checked = True
        Me.mnMargem3.CheckOnClick = True
        Me.mnMargem3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnMargem3.Name = "mnMargem3"
        Me.mnMargem3.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem3.Text = "3"
        '
        'mnMargem4
        '
        Me.mnMargem4.CheckOnClick = True
        Me.mnMargem4.Name = "mnMargem4"
        Me.mnMargem4.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem4.Text = "4"
        '
        'mnMargem5
        '
        Me.mnMargem5.CheckOnClick = True
        Me.mnMargem5.Name = "mnMargem5"
        Me.mnMargem5.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem5.Text = "5"
        '
        'mnMargem6
        '
        Me.mnMargem6.CheckOnClick = True
        Me.mnMargem6.Name = "mnMargem6"
        Me.mnMargem6.Size = New System.Drawing.Size(80, 22)
        Me.mnMargem6.Text = "6"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(237, 6)
        '
        'mnLocalizar
        '
        Me.mnLocalizar.Name = "mnLocalizar"
        Me.mnLocalizar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnLocalizar.Size = New System.Drawing.Size(240, 22)
        Me.mnLocalizar.Text = "Localizar / Substituir"
        '
        'mnExec
        '
        Me.mnExec.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExecutar})
        Me.mnExec.Name = "mnExec"
        Me.mnExec.Size = New System.Drawing.Size(63, 20)
        Me.mnExec.Text = "Executar"
        '
        'mnExecutar
        '
        Me.mnExecutar.Image = CType(resources.GetObject("mnExecutar.Image"), System.Drawing.Image)
        Me.mnExecutar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnExecutar.Name = "mnExecutar"
        Me.mnExecutar.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnExecutar.Size = New System.Drawing.Size(137, 22)
        Me.mnExecutar.Text = "Executar"
        '
        'mnDiversos
        '
        Me.mnDiversos.BackColor = System.Drawing.SystemColors.Control
        Me.mnDiversos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFonte, Me.ToolStripMenuItem4, Me.mnAjuda, Me.mnCores, Me.mnPIE, Me.ToolStripMenuItem5, Me.mnSobre})
        Me.mnDiversos.Name = "mnDiversos"
        Me.mnDiversos.Size = New System.Drawing.Size(63, 20)
        Me.mnDiversos.Text = "Diversos"
        '
        'mnFonte
        '
        Me.mnFonte.Name = "mnFonte"
        Me.mnFonte.Size = New System.Drawing.Size(253, 22)
        Me.mnFonte.Text = "Alterar a fonte da janela de edição"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(250, 6)
        '
        'mnAjuda
        '
        Me.mnAjuda.Image = CType(resources.GetObject("mnAjuda.Image"), System.Drawing.Image)
        Me.mnAjuda.Name = "mnAjuda"
        Me.mnAjuda.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnAjuda.Size = New System.Drawing.Size(253, 22)
        Me.mnAjuda.Text = "Ajuda"
        '
        'mnCores
        '
        Me.mnCores.Image = CType(resources.GetObject("mnCores.Image"), System.Drawing.Image)
        Me.mnCores.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnCores.Name = "mnCores"
        Me.mnCores.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnCores.Size = New System.Drawing.Size(253, 22)
        Me.mnCores.Text = "Tabela de cores"
        '
        'mnPIE
        '
        Me.mnPIE.Image = CType(resources.GetObject("mnPIE.Image"), System.Drawing.Image)
        Me.mnPIE.Name = "mnPIE"
        Me.mnPIE.Size = New System.Drawing.Size(253, 22)
        Me.mnPIE.Text = "Plataforma Inter-S Experimental"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(250, 6)
        '
        'mnSobre
        '
        Me.mnSobre.Name = "mnSobre"
        Me.mnSobre.Size = New System.Drawing.Size(253, 22)
        Me.mnSobre.Text = "Sobre..."
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'txtalg
        '
        Me.txtalg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtalg.EnableAutoDragDrop = True
        Me.txtalg.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtalg.Location = New System.Drawing.Point(3, 63)
        Me.txtalg.Name = "txtalg"
        Me.txtalg.Size = New System.Drawing.Size(831, 384)
        Me.txtalg.TabIndex = 1
        Me.txtalg.Text = ""
        Me.txtalg.WordWrap = False
        '
        'pcterro
        '
        Me.pcterro.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pcterro.Controls.Add(Me.btnfechaerro)
        Me.pcterro.Controls.Add(Me.lbl3)
        Me.pcterro.Controls.Add(Me.lbl2)
        Me.pcterro.Controls.Add(Me.lbl1)
        Me.pcterro.Controls.Add(Me.Label1)
        Me.pcterro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pcterro.Location = New System.Drawing.Point(366, 68)
        Me.pcterro.Name = "pcterro"
        Me.pcterro.Size = New System.Drawing.Size(446, 97)
        Me.pcterro.TabIndex = 6
        Me.pcterro.TabStop = False
        Me.pcterro.Text = "GroupBox1"
        '
        'btnfechaerro
        '
        Me.btnfechaerro.BackColor = System.Drawing.SystemColors.Control
        Me.btnfechaerro.BackgroundImage = CType(resources.GetObject("btnfechaerro.BackgroundImage"), System.Drawing.Image)
        Me.btnfechaerro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnfechaerro.Location = New System.Drawing.Point(420, -1)
        Me.btnfechaerro.Name = "btnfechaerro"
        Me.btnfechaerro.Size = New System.Drawing.Size(26, 27)
        Me.btnfechaerro.TabIndex = 8
        Me.btnfechaerro.UseVisualStyleBackColor = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Red
        Me.lbl3.Location = New System.Drawing.Point(6, 73)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(40, 18)
        Me.lbl3.TabIndex = 7
        Me.lbl3.Text = "lbl3"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(6, 53)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(29, 16)
        Me.lbl2.TabIndex = 6
        Me.lbl2.Text = "lbl2"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(6, 34)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(29, 16)
        Me.lbl1.TabIndex = 5
        Me.lbl1.Text = "lbl1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.OrangeRed
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(424, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Erro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtaux
        '
        Me.txtaux.Location = New System.Drawing.Point(744, 327)
        Me.txtaux.Multiline = True
        Me.txtaux.Name = "txtaux"
        Me.txtaux.Size = New System.Drawing.Size(47, 37)
        Me.txtaux.TabIndex = 8
        Me.txtaux.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnovo, Me.btnabrir, Me.btnsalvar, Me.btnimprimir, Me.ToolStripSeparator2, Me.btnestruturar, Me.ToolStripSeparator1, Me.btnexecutar, Me.ToolStripSeparator7, Me.btncores, Me.ToolStripSeparator6, Me.btnajuda, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.cmbporta, Me.ToolStripButton1, Me.ToolStripLabel2, Me.cmbbaud, Me.ToolStripSeparator3, Me.lblstatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(837, 38)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnovo
        '
        Me.btnnovo.Image = CType(resources.GetObject("btnnovo.Image"), System.Drawing.Image)
        Me.btnnovo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnnovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnovo.Name = "btnnovo"
        Me.btnnovo.Size = New System.Drawing.Size(40, 35)
        Me.btnnovo.Text = "Novo"
        Me.btnnovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnnovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnabrir
        '
        Me.btnabrir.Image = CType(resources.GetObject("btnabrir.Image"), System.Drawing.Image)
        Me.btnabrir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnabrir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnabrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnabrir.Name = "btnabrir"
        Me.btnabrir.Size = New System.Drawing.Size(37, 35)
        Me.btnabrir.Text = "Abrir"
        Me.btnabrir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnsalvar
        '
        Me.btnsalvar.Image = CType(resources.GetObject("btnsalvar.Image"), System.Drawing.Image)
        Me.btnsalvar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalvar.ImageTransparentColor = System.Drawing.Color.Snow
        Me.btnsalvar.Name = "btnsalvar"
        Me.btnsalvar.Size = New System.Drawing.Size(42, 35)
        Me.btnsalvar.Text = "Salvar"
        Me.btnsalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnsalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnimprimir
        '
        Me.btnimprimir.Image = CType(resources.GetObject("btnimprimir.Image"), System.Drawing.Image)
        Me.btnimprimir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnimprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnimprimir.Name = "btnimprimir"
        Me.btnimprimir.Size = New System.Drawing.Size(57, 35)
        Me.btnimprimir.Text = "Imprimir"
        Me.btnimprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnimprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'btnestruturar
        '
        Me.btnestruturar.Image = CType(resources.GetObject("btnestruturar.Image"), System.Drawing.Image)
        Me.btnestruturar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnestruturar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnestruturar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnestruturar.Name = "btnestruturar"
        Me.btnestruturar.Size = New System.Drawing.Size(55, 35)
        Me.btnestruturar.Text = "Indentar"
        Me.btnestruturar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnestruturar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'btnexecutar
        '
        Me.btnexecutar.Image = CType(resources.GetObject("btnexecutar.Image"), System.Drawing.Image)
        Me.btnexecutar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexecutar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnexecutar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnexecutar.Name = "btnexecutar"
        Me.btnexecutar.Size = New System.Drawing.Size(55, 35)
        Me.btnexecutar.Text = "Executar"
        Me.btnexecutar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexecutar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 38)
        '
        'btncores
        '
        Me.btncores.Image = CType(resources.GetObject("btncores.Image"), System.Drawing.Image)
        Me.btncores.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncores.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncores.Name = "btncores"
        Me.btncores.Size = New System.Drawing.Size(93, 35)
        Me.btncores.Text = "Tabela de cores"
        Me.btncores.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncores.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 38)
        '
        'btnajuda
        '
        Me.btnajuda.Image = CType(resources.GetObject("btnajuda.Image"), System.Drawing.Image)
        Me.btnajuda.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnajuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnajuda.Name = "btnajuda"
        Me.btnajuda.Size = New System.Drawing.Size(42, 35)
        Me.btnajuda.Text = "Ajuda"
        Me.btnajuda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnajuda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(65, 35)
        Me.ToolStripLabel1.Text = "Porta serial"
        '
        'cmbporta
        '
        Me.cmbporta.AutoSize = False
        Me.cmbporta.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbporta.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbporta.Name = "cmbporta"
        Me.cmbporta.Size = New System.Drawing.Size(60, 21)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 35)
        Me.ToolStripButton1.Text = "Atualizar"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolStripButton1.ToolTipText = "Atualizar portas seriais"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(65, 35)
        Me.ToolStripLabel2.Text = "Baud Rates"
        '
        'cmbbaud
        '
        Me.cmbbaud.AutoSize = False
        Me.cmbbaud.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbbaud.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbaud.Items.AddRange(New Object() {"110", "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "38400", "57600", "115200", "128000", "256000"})
        Me.cmbbaud.Name = "cmbbaud"
        Me.cmbbaud.Size = New System.Drawing.Size(60, 21)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'lblstatus
        '
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(33, 35)
        Me.lblstatus.Text = "linha"
        '
        'txtfonte
        '
        Me.txtfonte.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfonte.Location = New System.Drawing.Point(674, 229)
        Me.txtfonte.Name = "txtfonte"
        Me.txtfonte.Size = New System.Drawing.Size(105, 29)
        Me.txtfonte.TabIndex = 10
        Me.txtfonte.Tag = ""
        Me.txtfonte.Text = "Fonte"
        Me.txtfonte.Visible = False
        '
        'grbloca
        '
        Me.grbloca.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grbloca.Controls.Add(Me.lblmsgloca)
        Me.grbloca.Controls.Add(Me.btnsubst)
        Me.grbloca.Controls.Add(Me.btnlocaprox)
        Me.grbloca.Controls.Add(Me.txtsub)
        Me.grbloca.Controls.Add(Me.txtloca)
        Me.grbloca.Controls.Add(Me.Label2)
        Me.grbloca.Controls.Add(Me.Label3)
        Me.grbloca.Controls.Add(Me.Button1)
        Me.grbloca.Controls.Add(Me.Label5)
        Me.grbloca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grbloca.Location = New System.Drawing.Point(489, 68)
        Me.grbloca.Name = "grbloca"
        Me.grbloca.Size = New System.Drawing.Size(323, 163)
        Me.grbloca.TabIndex = 11
        Me.grbloca.TabStop = False
        Me.grbloca.Visible = False
        '
        'lblmsgloca
        '
        Me.lblmsgloca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsgloca.ForeColor = System.Drawing.Color.Red
        Me.lblmsgloca.Location = New System.Drawing.Point(3, 136)
        Me.lblmsgloca.Name = "lblmsgloca"
        Me.lblmsgloca.Size = New System.Drawing.Size(317, 24)
        Me.lblmsgloca.TabIndex = 15
        Me.lblmsgloca.Text = "Label3"
        Me.lblmsgloca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnsubst
        '
        Me.btnsubst.Location = New System.Drawing.Point(179, 104)
        Me.btnsubst.Name = "btnsubst"
        Me.btnsubst.Size = New System.Drawing.Size(108, 29)
        Me.btnsubst.TabIndex = 14
        Me.btnsubst.Text = "Substituir"
        Me.btnsubst.UseVisualStyleBackColor = True
        '
        'btnlocaprox
        '
        Me.btnlocaprox.Location = New System.Drawing.Point(37, 104)
        Me.btnlocaprox.Name = "btnlocaprox"
        Me.btnlocaprox.Size = New System.Drawing.Size(136, 29)
        Me.btnlocaprox.TabIndex = 13
        Me.btnlocaprox.Text = "Localizar próximo"
        Me.btnlocaprox.UseVisualStyleBackColor = True
        '
        'txtsub
        '
        Me.txtsub.Location = New System.Drawing.Point(117, 65)
        Me.txtsub.Name = "txtsub"
        Me.txtsub.Size = New System.Drawing.Size(169, 20)
        Me.txtsub.TabIndex = 12
        '
        'txtloca
        '
        Me.txtloca.Location = New System.Drawing.Point(117, 38)
        Me.txtloca.Name = "txtloca"
        Me.txtloca.Size = New System.Drawing.Size(169, 20)
        Me.txtloca.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Substituir por"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Localizar"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Location = New System.Drawing.Point(297, -1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 27)
        Me.Button1.TabIndex = 8
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(-3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Localizar/Substituir"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmINTERS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 456)
        Me.Controls.Add(Me.grbloca)
        Me.Controls.Add(Me.txtfonte)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtaux)
        Me.Controls.Add(Me.pcterro)
        Me.Controls.Add(Me.txtalg)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmINTERS"
        Me.Text = "Form2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pcterro.ResumeLayout(False)
        Me.pcterro.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grbloca.ResumeLayout(False)
        Me.grbloca.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents menuArquivo As ToolStripMenuItem
    Friend WithEvents mnNovo As ToolStripMenuItem
    Friend WithEvents mnAbrir As ToolStripMenuItem
    Friend WithEvents mnSalvar As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents mnImprimir As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents mnFim As ToolStripMenuItem
    Friend WithEvents menuEditar As ToolStripMenuItem
    Friend WithEvents mnIniciarEstruturacao As ToolStripMenuItem
    Friend WithEvents mnAlterarMargem As ToolStripMenuItem
    Friend WithEvents mnMargem0 As ToolStripMenuItem
    Friend WithEvents mnMargem1 As ToolStripMenuItem
    Friend WithEvents mnMargem2 As ToolStripMenuItem
    Friend WithEvents mnMargem3 As ToolStripMenuItem
    Friend WithEvents mnMargem4 As ToolStripMenuItem
    Friend WithEvents mnMargem5 As ToolStripMenuItem
    Friend WithEvents mnMargem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnLocalizar As ToolStripMenuItem
    Friend WithEvents mnExec As ToolStripMenuItem
    Friend WithEvents mnExecutar As ToolStripMenuItem
    Friend WithEvents mnDiversos As ToolStripMenuItem
    Friend WithEvents mnFonte As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents mnAjuda As ToolStripMenuItem
    Friend WithEvents mnCores As ToolStripMenuItem
    Friend WithEvents mnPIE As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents mnSobre As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtalg As RichTextBox
    Friend WithEvents pcterro As GroupBox
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl1 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl3 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents txtaux As TextBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents lblstatus As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnnovo As ToolStripButton
    Friend WithEvents btnabrir As ToolStripButton
    Friend WithEvents btnsalvar As ToolStripButton
    Friend WithEvents btnimprimir As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnestruturar As ToolStripButton
    Friend WithEvents btnexecutar As ToolStripButton
    Friend WithEvents btncores As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents btnajuda As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents btnfechaerro As Button
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbporta As ToolStripComboBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents cmbbaud As ToolStripComboBox
    Friend WithEvents txtfonte As TextBox
    Friend WithEvents grbloca As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents lblmsgloca As Label
    Friend WithEvents btnsubst As Button
    Friend WithEvents btnlocaprox As Button
    Friend WithEvents txtsub As TextBox
    Friend WithEvents txtloca As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
End Class
