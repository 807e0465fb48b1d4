<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmajuda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmajuda))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TópicosDeAjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraDeFerramentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndentarOAlgoritmoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarORecuoParaIndentaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiversosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelaDeCoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlataformaInterSExperimentalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramaçãocomandosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAtrase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mCaso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mChame = New System.Windows.Forms.ToolStripMenuItem()
        Me.mCorfundo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mCortexto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeclare = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeclareArranjo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEnquanto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEscreva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEscreva1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mFtecla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInterrompa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mLimpa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMoldura = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMolduraDupla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPausa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPosicione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mProcesse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mReceba = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRepita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRotina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSeSenaoFimse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSeFimse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSubRotina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVapara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mComentario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandosdeNAZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MatemáticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiversasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandosGráficosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperadoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LógicosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MatemáticosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelacionaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaractereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlataformaExperimentalPIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescriçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoUSBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraPlacaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtiveDigitaisAnalógicasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesativeDigitaisAnalógicasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LigaSaídaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesligaSaídaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServoMotornToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalógicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DigitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PSaídasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComunicaçãoSerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescriçãoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbraSerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FecheSerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvieSerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecebaSerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rtbinstr = New System.Windows.Forms.RichTextBox()
        Me.mCoresTexto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TópicosDeAjudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(859, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TópicosDeAjudaToolStripMenuItem
        '
        Me.TópicosDeAjudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BarraDeFerramentasToolStripMenuItem, Me.ProgramaçãocomandosToolStripMenuItem, Me.ComandosdeNAZToolStripMenuItem, Me.ComandosGráficosToolStripMenuItem, Me.OperadoresToolStripMenuItem, Me.ToolStripMenuItem14, Me.PlataformaExperimentalPIEToolStripMenuItem, Me.ComunicaçãoSerialToolStripMenuItem})
        Me.TópicosDeAjudaToolStripMenuItem.Name = "TópicosDeAjudaToolStripMenuItem"
        Me.TópicosDeAjudaToolStripMenuItem.Size = New System.Drawing.Size(109, 20)
        Me.TópicosDeAjudaToolStripMenuItem.Text = "Tópicos de ajuda"
        '
        'BarraDeFerramentasToolStripMenuItem
        '
        Me.BarraDeFerramentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.EditarToolStripMenuItem, Me.ExecutarToolStripMenuItem, Me.DiversosToolStripMenuItem})
        Me.BarraDeFerramentasToolStripMenuItem.Name = "BarraDeFerramentasToolStripMenuItem"
        Me.BarraDeFerramentasToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BarraDeFerramentasToolStripMenuItem.Text = "Barra de ferramentas"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovoToolStripMenuItem, Me.AbrirToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.ImprimirToolStripMenuItem})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ArquivoToolStripMenuItem.Text = "Arquivo"
        '
        'NovoToolStripMenuItem
        '
        Me.NovoToolStripMenuItem.Image = CType(resources.GetObject("NovoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NovoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NovoToolStripMenuItem.Name = "NovoToolStripMenuItem"
        Me.NovoToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.NovoToolStripMenuItem.Text = "Novo algoritmo"
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Image = CType(resources.GetObject("AbrirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbrirToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AbrirToolStripMenuItem.Text = "Abrir"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = CType(resources.GetObject("SalvarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Image = CType(resources.GetObject("ImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndentarOAlgoritmoToolStripMenuItem, Me.AlterarORecuoParaIndentaçãoToolStripMenuItem})
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.EditarToolStripMenuItem.Text = "Editar"
        '
        'IndentarOAlgoritmoToolStripMenuItem
        '
        Me.IndentarOAlgoritmoToolStripMenuItem.Image = CType(resources.GetObject("IndentarOAlgoritmoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndentarOAlgoritmoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.IndentarOAlgoritmoToolStripMenuItem.Name = "IndentarOAlgoritmoToolStripMenuItem"
        Me.IndentarOAlgoritmoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.IndentarOAlgoritmoToolStripMenuItem.Text = "Indentar o algoritmo"
        '
        'AlterarORecuoParaIndentaçãoToolStripMenuItem
        '
        Me.AlterarORecuoParaIndentaçãoToolStripMenuItem.Name = "AlterarORecuoParaIndentaçãoToolStripMenuItem"
        Me.AlterarORecuoParaIndentaçãoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AlterarORecuoParaIndentaçãoToolStripMenuItem.Text = "Alterar o recuo para indentação"
        '
        'ExecutarToolStripMenuItem
        '
        Me.ExecutarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExecutarToolStripMenuItem1})
        Me.ExecutarToolStripMenuItem.Name = "ExecutarToolStripMenuItem"
        Me.ExecutarToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ExecutarToolStripMenuItem.Text = "Executar"
        '
        'ExecutarToolStripMenuItem1
        '
        Me.ExecutarToolStripMenuItem1.Image = CType(resources.GetObject("ExecutarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ExecutarToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExecutarToolStripMenuItem1.Name = "ExecutarToolStripMenuItem1"
        Me.ExecutarToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.ExecutarToolStripMenuItem1.Text = "Executar"
        '
        'DiversosToolStripMenuItem
        '
        Me.DiversosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabelaDeCoresToolStripMenuItem, Me.PlataformaInterSExperimentalToolStripMenuItem})
        Me.DiversosToolStripMenuItem.Name = "DiversosToolStripMenuItem"
        Me.DiversosToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.DiversosToolStripMenuItem.Text = "Diversos"
        '
        'TabelaDeCoresToolStripMenuItem
        '
        Me.TabelaDeCoresToolStripMenuItem.Image = CType(resources.GetObject("TabelaDeCoresToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TabelaDeCoresToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TabelaDeCoresToolStripMenuItem.Name = "TabelaDeCoresToolStripMenuItem"
        Me.TabelaDeCoresToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.TabelaDeCoresToolStripMenuItem.Text = "Tabela de Cores"
        '
        'PlataformaInterSExperimentalToolStripMenuItem
        '
        Me.PlataformaInterSExperimentalToolStripMenuItem.Image = CType(resources.GetObject("PlataformaInterSExperimentalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PlataformaInterSExperimentalToolStripMenuItem.Name = "PlataformaInterSExperimentalToolStripMenuItem"
        Me.PlataformaInterSExperimentalToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.PlataformaInterSExperimentalToolStripMenuItem.Text = "Plataforma Inter-S Experimental"
        '
        'ProgramaçãocomandosToolStripMenuItem
        '
        Me.ProgramaçãocomandosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAtrase, Me.mCaso, Me.mChame, Me.mCoresTexto, Me.mCorfundo, Me.mCortexto, Me.mDeclare, Me.mDeclareArranjo, Me.mEnquanto, Me.mEscreva, Me.mEscreva1, Me.mFtecla, Me.mInterrompa, Me.mLimpa, Me.mMoldura, Me.mMolduraDupla, Me.mPara, Me.mPausa, Me.mPosicione, Me.mProcesse, Me.mReceba, Me.mRepita, Me.mRotina, Me.mSeSenaoFimse, Me.mSeFimse, Me.mSom, Me.mSubRotina, Me.mVapara, Me.mComentario})
        Me.ProgramaçãocomandosToolStripMenuItem.Name = "ProgramaçãocomandosToolStripMenuItem"
        Me.ProgramaçãocomandosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ProgramaçãocomandosToolStripMenuItem.Text = "Comandos (programação)"
        '
        'mAtrase
        '
        Me.mAtrase.Name = "mAtrase"
        Me.mAtrase.Size = New System.Drawing.Size(214, 22)
        Me.mAtrase.Text = "Atrase"
        '
        'mCaso
        '
        Me.mCaso.Name = "mCaso"
        Me.mCaso.Size = New System.Drawing.Size(214, 22)
        Me.mCaso.Text = "Caso...Seja...FimCaso "
        '
        'mChame
        '
        Me.mChame.Name = "mChame"
        Me.mChame.Size = New System.Drawing.Size(214, 22)
        Me.mChame.Text = "Chame"
        '
        'mCorfundo
        '
        Me.mCorfundo.Name = "mCorfundo"
        Me.mCorfundo.Size = New System.Drawing.Size(214, 22)
        Me.mCorfundo.Text = "Corfundo"
        '
        'mCortexto
        '
        Me.mCortexto.Name = "mCortexto"
        Me.mCortexto.Size = New System.Drawing.Size(214, 22)
        Me.mCortexto.Text = "Cortexto"
        '
        'mDeclare
        '
        Me.mDeclare.Name = "mDeclare"
        Me.mDeclare.Size = New System.Drawing.Size(214, 22)
        Me.mDeclare.Text = "Declare"
        '
        'mDeclareArranjo
        '
        Me.mDeclareArranjo.Name = "mDeclareArranjo"
        Me.mDeclareArranjo.Size = New System.Drawing.Size(214, 22)
        Me.mDeclareArranjo.Text = "Declare Arranjo"
        '
        'mEnquanto
        '
        Me.mEnquanto.Name = "mEnquanto"
        Me.mEnquanto.Size = New System.Drawing.Size(214, 22)
        Me.mEnquanto.Text = "Enquanto...FimEnquanto "
        '
        'mEscreva
        '
        Me.mEscreva.Name = "mEscreva"
        Me.mEscreva.Size = New System.Drawing.Size(214, 22)
        Me.mEscreva.Text = "Escreva"
        '
        'mEscreva1
        '
        Me.mEscreva1.Name = "mEscreva1"
        Me.mEscreva1.Size = New System.Drawing.Size(214, 22)
        Me.mEscreva1.Text = "...Escreva"
        '
        'mFtecla
        '
        Me.mFtecla.Name = "mFtecla"
        Me.mFtecla.Size = New System.Drawing.Size(214, 22)
        Me.mFtecla.Text = "Ftecla"
        '
        'mInterrompa
        '
        Me.mInterrompa.Name = "mInterrompa"
        Me.mInterrompa.Size = New System.Drawing.Size(214, 22)
        Me.mInterrompa.Text = "Interrompa"
        '
        'mLimpa
        '
        Me.mLimpa.Name = "mLimpa"
        Me.mLimpa.Size = New System.Drawing.Size(214, 22)
        Me.mLimpa.Text = "Limpa"
        '
        'mMoldura
        '
        Me.mMoldura.Name = "mMoldura"
        Me.mMoldura.Size = New System.Drawing.Size(214, 22)
        Me.mMoldura.Text = "Moldura"
        '
        'mMolduraDupla
        '
        Me.mMolduraDupla.Name = "mMolduraDupla"
        Me.mMolduraDupla.Size = New System.Drawing.Size(214, 22)
        Me.mMolduraDupla.Text = "MolduraDupla"
        '
        'mPara
        '
        Me.mPara.Name = "mPara"
        Me.mPara.Size = New System.Drawing.Size(214, 22)
        Me.mPara.Text = "Para...FimPara "
        '
        'mPausa
        '
        Me.mPausa.Name = "mPausa"
        Me.mPausa.Size = New System.Drawing.Size(214, 22)
        Me.mPausa.Text = "Pausa"
        '
        'mPosicione
        '
        Me.mPosicione.Name = "mPosicione"
        Me.mPosicione.Size = New System.Drawing.Size(214, 22)
        Me.mPosicione.Text = "Posicione"
        '
        'mProcesse
        '
        Me.mProcesse.Name = "mProcesse"
        Me.mProcesse.Size = New System.Drawing.Size(214, 22)
        Me.mProcesse.Text = "Processe"
        '
        'mReceba
        '
        Me.mReceba.Name = "mReceba"
        Me.mReceba.Size = New System.Drawing.Size(214, 22)
        Me.mReceba.Text = "Receba"
        '
        'mRepita
        '
        Me.mRepita.Name = "mRepita"
        Me.mRepita.Size = New System.Drawing.Size(214, 22)
        Me.mRepita.Text = "Repita...AteQue "
        '
        'mRotina
        '
        Me.mRotina.Name = "mRotina"
        Me.mRotina.Size = New System.Drawing.Size(214, 22)
        Me.mRotina.Text = "Rotina...FimRotina "
        '
        'mSeSenaoFimse
        '
        Me.mSeSenaoFimse.Name = "mSeSenaoFimse"
        Me.mSeSenaoFimse.Size = New System.Drawing.Size(214, 22)
        Me.mSeSenaoFimse.Text = "Se...Senao...FimSe "
        '
        'mSeFimse
        '
        Me.mSeFimse.Name = "mSeFimse"
        Me.mSeFimse.Size = New System.Drawing.Size(214, 22)
        Me.mSeFimse.Text = "Se...FimSe "
        '
        'mSom
        '
        Me.mSom.Name = "mSom"
        Me.mSom.Size = New System.Drawing.Size(214, 22)
        Me.mSom.Text = "Som "
        '
        'mSubRotina
        '
        Me.mSubRotina.Name = "mSubRotina"
        Me.mSubRotina.Size = New System.Drawing.Size(214, 22)
        Me.mSubRotina.Text = "SubRotina...FimSubRotina "
        '
        'mVapara
        '
        Me.mVapara.Name = "mVapara"
        Me.mVapara.Size = New System.Drawing.Size(214, 22)
        Me.mVapara.Text = "VaPara"
        '
        'mComentario
        '
        Me.mComentario.Name = "mComentario"
        Me.mComentario.Size = New System.Drawing.Size(214, 22)
        Me.mComentario.Text = "// (comentários) "
        '
        'ComandosdeNAZToolStripMenuItem
        '
        Me.ComandosdeNAZToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MatemáticasToolStripMenuItem, Me.DiversasToolStripMenuItem})
        Me.ComandosdeNAZToolStripMenuItem.Name = "ComandosdeNAZToolStripMenuItem"
        Me.ComandosdeNAZToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ComandosdeNAZToolStripMenuItem.Text = "Funções"
        '
        'MatemáticasToolStripMenuItem
        '
        Me.MatemáticasToolStripMenuItem.Name = "MatemáticasToolStripMenuItem"
        Me.MatemáticasToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.MatemáticasToolStripMenuItem.Text = "Matemáticas"
        '
        'DiversasToolStripMenuItem
        '
        Me.DiversasToolStripMenuItem.Name = "DiversasToolStripMenuItem"
        Me.DiversasToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.DiversasToolStripMenuItem.Text = "Diversas"
        '
        'ComandosGráficosToolStripMenuItem
        '
        Me.ComandosGráficosToolStripMenuItem.Name = "ComandosGráficosToolStripMenuItem"
        Me.ComandosGráficosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ComandosGráficosToolStripMenuItem.Text = "Comandos gráficos"
        '
        'OperadoresToolStripMenuItem
        '
        Me.OperadoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LógicosToolStripMenuItem, Me.MatemáticosToolStripMenuItem, Me.RelacionaisToolStripMenuItem, Me.CaractereToolStripMenuItem})
        Me.OperadoresToolStripMenuItem.Name = "OperadoresToolStripMenuItem"
        Me.OperadoresToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OperadoresToolStripMenuItem.Text = "Operadores"
        '
        'LógicosToolStripMenuItem
        '
        Me.LógicosToolStripMenuItem.Name = "LógicosToolStripMenuItem"
        Me.LógicosToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.LógicosToolStripMenuItem.Text = "Lógicos"
        '
        'MatemáticosToolStripMenuItem
        '
        Me.MatemáticosToolStripMenuItem.Name = "MatemáticosToolStripMenuItem"
        Me.MatemáticosToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.MatemáticosToolStripMenuItem.Text = "Matemáticos"
        '
        'RelacionaisToolStripMenuItem
        '
        Me.RelacionaisToolStripMenuItem.Name = "RelacionaisToolStripMenuItem"
        Me.RelacionaisToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.RelacionaisToolStripMenuItem.Text = "Relacionais"
        '
        'CaractereToolStripMenuItem
        '
        Me.CaractereToolStripMenuItem.Name = "CaractereToolStripMenuItem"
        Me.CaractereToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.CaractereToolStripMenuItem.Text = "Caractere"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem14.Text = "Variáveis"
        '
        'PlataformaExperimentalPIEToolStripMenuItem
        '
        Me.PlataformaExperimentalPIEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescriçãoToolStripMenuItem, Me.ComandosToolStripMenuItem})
        Me.PlataformaExperimentalPIEToolStripMenuItem.Name = "PlataformaExperimentalPIEToolStripMenuItem"
        Me.PlataformaExperimentalPIEToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PlataformaExperimentalPIEToolStripMenuItem.Text = "Plataforma Experimental (PIE)"
        '
        'DescriçãoToolStripMenuItem
        '
        Me.DescriçãoToolStripMenuItem.Name = "DescriçãoToolStripMenuItem"
        Me.DescriçãoToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DescriçãoToolStripMenuItem.Text = "Descrição"
        '
        'ComandosToolStripMenuItem
        '
        Me.ComandosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EstadoUSBToolStripMenuItem, Me.MostraPlacaToolStripMenuItem, Me.AtiveDigitaisAnalógicasToolStripMenuItem, Me.DesativeDigitaisAnalógicasToolStripMenuItem, Me.LigaSaídaToolStripMenuItem, Me.DesligaSaídaToolStripMenuItem, Me.ServoMotornToolStripMenuItem, Me.AnalógicaToolStripMenuItem, Me.DigitalToolStripMenuItem, Me.PSaídasToolStripMenuItem})
        Me.ComandosToolStripMenuItem.Name = "ComandosToolStripMenuItem"
        Me.ComandosToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ComandosToolStripMenuItem.Text = "Comandos"
        '
        'EstadoUSBToolStripMenuItem
        '
        Me.EstadoUSBToolStripMenuItem.Name = "EstadoUSBToolStripMenuItem"
        Me.EstadoUSBToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.EstadoUSBToolStripMenuItem.Text = "Estado_USB"
        '
        'MostraPlacaToolStripMenuItem
        '
        Me.MostraPlacaToolStripMenuItem.Name = "MostraPlacaToolStripMenuItem"
        Me.MostraPlacaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.MostraPlacaToolStripMenuItem.Text = "Mostra_Placa"
        '
        'AtiveDigitaisAnalógicasToolStripMenuItem
        '
        Me.AtiveDigitaisAnalógicasToolStripMenuItem.Name = "AtiveDigitaisAnalógicasToolStripMenuItem"
        Me.AtiveDigitaisAnalógicasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AtiveDigitaisAnalógicasToolStripMenuItem.Text = "Ative Digitais/Analógicas"
        '
        'DesativeDigitaisAnalógicasToolStripMenuItem
        '
        Me.DesativeDigitaisAnalógicasToolStripMenuItem.Name = "DesativeDigitaisAnalógicasToolStripMenuItem"
        Me.DesativeDigitaisAnalógicasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DesativeDigitaisAnalógicasToolStripMenuItem.Text = "Desative Digitais/Analógicas"
        '
        'LigaSaídaToolStripMenuItem
        '
        Me.LigaSaídaToolStripMenuItem.Name = "LigaSaídaToolStripMenuItem"
        Me.LigaSaídaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.LigaSaídaToolStripMenuItem.Text = "Liga_Saída "
        '
        'DesligaSaídaToolStripMenuItem
        '
        Me.DesligaSaídaToolStripMenuItem.Name = "DesligaSaídaToolStripMenuItem"
        Me.DesligaSaídaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DesligaSaídaToolStripMenuItem.Text = "Desliga_Saída"
        '
        'ServoMotornToolStripMenuItem
        '
        Me.ServoMotornToolStripMenuItem.Name = "ServoMotornToolStripMenuItem"
        Me.ServoMotornToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ServoMotornToolStripMenuItem.Text = "Servo_Motor_n"
        '
        'AnalógicaToolStripMenuItem
        '
        Me.AnalógicaToolStripMenuItem.Name = "AnalógicaToolStripMenuItem"
        Me.AnalógicaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AnalógicaToolStripMenuItem.Text = "Analógica"
        '
        'DigitalToolStripMenuItem
        '
        Me.DigitalToolStripMenuItem.Name = "DigitalToolStripMenuItem"
        Me.DigitalToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DigitalToolStripMenuItem.Text = "Digital"
        '
        'PSaídasToolStripMenuItem
        '
        Me.PSaídasToolStripMenuItem.Name = "PSaídasToolStripMenuItem"
        Me.PSaídasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.PSaídasToolStripMenuItem.Text = "P_Saídas"
        '
        'ComunicaçãoSerialToolStripMenuItem
        '
        Me.ComunicaçãoSerialToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescriçãoToolStripMenuItem1, Me.ComandosToolStripMenuItem1})
        Me.ComunicaçãoSerialToolStripMenuItem.Name = "ComunicaçãoSerialToolStripMenuItem"
        Me.ComunicaçãoSerialToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ComunicaçãoSerialToolStripMenuItem.Text = "Comunicação Serial"
        '
        'DescriçãoToolStripMenuItem1
        '
        Me.DescriçãoToolStripMenuItem1.Name = "DescriçãoToolStripMenuItem1"
        Me.DescriçãoToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.DescriçãoToolStripMenuItem1.Text = "Descrição"
        '
        'ComandosToolStripMenuItem1
        '
        Me.ComandosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbraSerialToolStripMenuItem, Me.FecheSerialToolStripMenuItem, Me.EnvieSerialToolStripMenuItem, Me.RecebaSerialToolStripMenuItem})
        Me.ComandosToolStripMenuItem1.Name = "ComandosToolStripMenuItem1"
        Me.ComandosToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.ComandosToolStripMenuItem1.Text = "Comandos"
        '
        'AbraSerialToolStripMenuItem
        '
        Me.AbraSerialToolStripMenuItem.Name = "AbraSerialToolStripMenuItem"
        Me.AbraSerialToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.AbraSerialToolStripMenuItem.Text = "Abra_Serial "
        '
        'FecheSerialToolStripMenuItem
        '
        Me.FecheSerialToolStripMenuItem.Name = "FecheSerialToolStripMenuItem"
        Me.FecheSerialToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.FecheSerialToolStripMenuItem.Text = "Feche_Serial"
        '
        'EnvieSerialToolStripMenuItem
        '
        Me.EnvieSerialToolStripMenuItem.Name = "EnvieSerialToolStripMenuItem"
        Me.EnvieSerialToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.EnvieSerialToolStripMenuItem.Text = "Envie_Serial"
        '
        'RecebaSerialToolStripMenuItem
        '
        Me.RecebaSerialToolStripMenuItem.Name = "RecebaSerialToolStripMenuItem"
        Me.RecebaSerialToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.RecebaSerialToolStripMenuItem.Text = "Receba_Serial"
        '
        'rtbinstr
        '
        Me.rtbinstr.BackColor = System.Drawing.Color.White
        Me.rtbinstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbinstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbinstr.Location = New System.Drawing.Point(12, 49)
        Me.rtbinstr.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.rtbinstr.Name = "rtbinstr"
        Me.rtbinstr.ReadOnly = True
        Me.rtbinstr.RightMargin = 800
        Me.rtbinstr.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbinstr.Size = New System.Drawing.Size(844, 483)
        Me.rtbinstr.TabIndex = 2
        Me.rtbinstr.Text = ""
        '
        'mCoresTexto
        '
        Me.mCoresTexto.Name = "mCoresTexto"
        Me.mCoresTexto.Size = New System.Drawing.Size(214, 22)
        Me.mCoresTexto.Text = "CoresTexto"
        '
        'frmajuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(859, 534)
        Me.Controls.Add(Me.rtbinstr)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmajuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajuda"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TópicosDeAjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraDeFerramentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndentarOAlgoritmoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarORecuoParaIndentaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiversosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabelaDeCoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlataformaInterSExperimentalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramaçãocomandosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAtrase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mCaso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mChame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mCorfundo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mCortexto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDeclare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDeclareArranjo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mEnquanto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mEscreva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mEscreva1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mFtecla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mInterrompa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mLimpa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMoldura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMolduraDupla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComandosdeNAZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mPara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mPausa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mPosicione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mProcesse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mReceba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mRepita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mRotina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSeSenaoFimse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSeFimse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSubRotina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVapara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mComentario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MatemáticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiversasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComandosGráficosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperadoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LógicosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MatemáticosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelacionaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaractereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlataformaExperimentalPIEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescriçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComandosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadoUSBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostraPlacaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LigaSaídaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesligaSaídaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServoMotornToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalógicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PSaídasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComunicaçãoSerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescriçãoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComandosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbraSerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FecheSerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvieSerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecebaSerialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbinstr As System.Windows.Forms.RichTextBox
    Friend WithEvents AtiveDigitaisAnalógicasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesativeDigitaisAnalógicasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mCoresTexto As System.Windows.Forms.ToolStripMenuItem
End Class
