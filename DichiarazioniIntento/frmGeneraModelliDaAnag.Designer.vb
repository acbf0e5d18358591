<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneraModelliDaAnag
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim UiStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneraModelliDaAnag))
        Dim rptcListaAna_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiStatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.tabGenModDaAnag = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmdModello = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkAttivaFiltro = New Janus.Windows.EditControls.UICheckBox()
        Me.txtFiltro = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.rptcListaAna = New Janus.Windows.GridEX.GridEX()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmdGenera = New Janus.Windows.EditControls.UIButton()
        Me.grpImpegno = New Janus.Windows.EditControls.UIGroupBox()
        Me.optTIPO_IMPEGNO_2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTIPO_IMPEGNO_1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtFIRMASTINT = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDATAIMPEGNO = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblINTCF = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.grpFirma = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtFIRMAST = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDATAFIRMA = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpQA2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkOPSTRAORDINARIE = New Janus.Windows.EditControls.UICheckBox()
        Me.chkOPASSIMILATE = New Janus.Windows.EditControls.UICheckBox()
        Me.chkCESSIONISANMARINO = New Janus.Windows.EditControls.UICheckBox()
        Me.chkCESSIONIINTRA = New Janus.Windows.EditControls.UICheckBox()
        Me.chkESPORTAZIONI = New Janus.Windows.EditControls.UICheckBox()
        Me.chkDICIVAPRESENTATA = New Janus.Windows.EditControls.UICheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.grpQA1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optTIPOPLAFON_2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTIPOPLAFON_1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.grpDichiarazione = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optDicRif3 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optDicRif2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optDicRif1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtPERIODOA = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtPERIODODA = New Janus.Windows.GridEX.EditControls.MaskedEditBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtIMPFINOACONCORRENZA = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtIMPOPERAZIONE = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblANNODICHIARAZIONE = New System.Windows.Forms.Label()
        Me.optIMPORTAZIONI = New Janus.Windows.EditControls.UIRadioButton()
        Me.optACQUISTI = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtDESCRIZIONEMERCE = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grpNumero = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtNUMERO = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGenModDaAnag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGenModDaAnag.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.rptcListaAna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.grpImpegno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpImpegno.SuspendLayout()
        CType(Me.grpFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFirma.SuspendLayout()
        CType(Me.grpQA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpQA2.SuspendLayout()
        CType(Me.grpQA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpQA1.SuspendLayout()
        CType(Me.grpDichiarazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDichiarazione.SuspendLayout()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        CType(Me.grpNumero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNumero.SuspendLayout()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'UiStatusBar
        '
        Me.UiStatusBar.Location = New System.Drawing.Point(0, 509)
        Me.UiStatusBar.Name = "UiStatusBar"
        UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel1.Key = "lblAzienda"
        UiStatusBarPanel1.ProgressBarValue = 0
        UiStatusBarPanel1.Text = "Azienda:"
        UiStatusBarPanel1.Width = 805
        UiStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel2.Key = "pgbTempo"
        UiStatusBarPanel2.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        UiStatusBarPanel2.ProgressBarValue = 0
        UiStatusBarPanel2.Visible = False
        Me.UiStatusBar.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel1, UiStatusBarPanel2})
        Me.UiStatusBar.Size = New System.Drawing.Size(811, 23)
        Me.UiStatusBar.TabIndex = 55
        Me.UiStatusBar.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'tabGenModDaAnag
        '
        Me.tabGenModDaAnag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGenModDaAnag.FirstTabOffset = 3
        Me.tabGenModDaAnag.Location = New System.Drawing.Point(0, 0)
        Me.tabGenModDaAnag.Name = "tabGenModDaAnag"
        Me.tabGenModDaAnag.Size = New System.Drawing.Size(811, 509)
        Me.tabGenModDaAnag.TabIndex = 56
        Me.tabGenModDaAnag.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2})
        Me.tabGenModDaAnag.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.cmdModello)
        Me.UiTabPage1.Controls.Add(Me.UiGroupBox1)
        Me.UiTabPage1.Key = "tabAnagrafiche"
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(809, 487)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Selezione Anagrafiche"
        '
        'cmdModello
        '
        Me.cmdModello.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModello.Image = CType(resources.GetObject("cmdModello.Image"), System.Drawing.Image)
        Me.cmdModello.Location = New System.Drawing.Point(629, 434)
        Me.cmdModello.Name = "cmdModello"
        Me.cmdModello.Size = New System.Drawing.Size(169, 46)
        Me.cmdModello.TabIndex = 6
        Me.cmdModello.Text = "Dichiarazione >>"
        Me.cmdModello.ToolTipText = "Gestione Dichiarazione"
        Me.cmdModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.rptcListaAna)
        Me.UiGroupBox1.Location = New System.Drawing.Point(11, 3)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(787, 425)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Elenco anagrafiche destinatari disponibili"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.chkAttivaFiltro)
        Me.UiGroupBox2.Controls.Add(Me.txtFiltro)
        Me.UiGroupBox2.Location = New System.Drawing.Point(6, 8)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(775, 39)
        Me.UiGroupBox2.TabIndex = 10
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkAttivaFiltro
        '
        Me.chkAttivaFiltro.AutoSize = True
        Me.chkAttivaFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttivaFiltro.Location = New System.Drawing.Point(228, 18)
        Me.chkAttivaFiltro.Name = "chkAttivaFiltro"
        Me.chkAttivaFiltro.Size = New System.Drawing.Size(111, 17)
        Me.chkAttivaFiltro.TabIndex = 57
        Me.chkAttivaFiltro.Text = "Attiva filtro colonna"
        Me.chkAttivaFiltro.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(6, 15)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(216, 20)
        Me.txtFiltro.TabIndex = 0
        Me.txtFiltro.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'rptcListaAna
        '
        Me.rptcListaAna.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
        Me.rptcListaAna.AllowColumnDrag = False
        Me.rptcListaAna.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcListaAna.AlternatingColors = True
        Me.rptcListaAna.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rptcListaAna.BuiltInTextsData = resources.GetString("rptcListaAna.BuiltInTextsData")
        Me.rptcListaAna.ColumnAutoResize = True
        rptcListaAna_DesignTimeLayout.LayoutString = resources.GetString("rptcListaAna_DesignTimeLayout.LayoutString")
        Me.rptcListaAna.DesignTimeLayout = rptcListaAna_DesignTimeLayout
        Me.rptcListaAna.DynamicFiltering = True
        Me.rptcListaAna.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.None
        Me.rptcListaAna.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.rptcListaAna.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.rptcListaAna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcListaAna.GroupByBoxVisible = False
        Me.rptcListaAna.Location = New System.Drawing.Point(6, 53)
        Me.rptcListaAna.Name = "rptcListaAna"
        Me.rptcListaAna.SettingsKey = "rptcListaModelli"
        Me.rptcListaAna.Size = New System.Drawing.Size(775, 366)
        Me.rptcListaAna.TabIndex = 3
        Me.rptcListaAna.UseCompatibleTextRendering = True
        Me.rptcListaAna.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.grpNumero)
        Me.UiTabPage2.Controls.Add(Me.cmdGenera)
        Me.UiTabPage2.Controls.Add(Me.grpImpegno)
        Me.UiTabPage2.Controls.Add(Me.grpFirma)
        Me.UiTabPage2.Controls.Add(Me.grpQA2)
        Me.UiTabPage2.Controls.Add(Me.grpQA1)
        Me.UiTabPage2.Controls.Add(Me.grpDichiarazione)
        Me.UiTabPage2.Key = "tabDichiarazione"
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(809, 487)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Dichiarazione"
        '
        'cmdGenera
        '
        Me.cmdGenera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenera.Image = CType(resources.GetObject("cmdGenera.Image"), System.Drawing.Image)
        Me.cmdGenera.Location = New System.Drawing.Point(630, 413)
        Me.cmdGenera.Name = "cmdGenera"
        Me.cmdGenera.Size = New System.Drawing.Size(173, 63)
        Me.cmdGenera.TabIndex = 58
        Me.cmdGenera.Text = "&Genera dichiarazioni d'intento"
        Me.cmdGenera.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grpImpegno
        '
        Me.grpImpegno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpImpegno.BackColor = System.Drawing.Color.Transparent
        Me.grpImpegno.Controls.Add(Me.optTIPO_IMPEGNO_2)
        Me.grpImpegno.Controls.Add(Me.optTIPO_IMPEGNO_1)
        Me.grpImpegno.Controls.Add(Me.txtFIRMASTINT)
        Me.grpImpegno.Controls.Add(Me.Label28)
        Me.grpImpegno.Controls.Add(Me.txtDATAIMPEGNO)
        Me.grpImpegno.Controls.Add(Me.Label4)
        Me.grpImpegno.Controls.Add(Me.lblINTCF)
        Me.grpImpegno.Controls.Add(Me.Label30)
        Me.grpImpegno.Location = New System.Drawing.Point(11, 388)
        Me.grpImpegno.Name = "grpImpegno"
        Me.grpImpegno.Size = New System.Drawing.Size(561, 94)
        Me.grpImpegno.TabIndex = 57
        Me.grpImpegno.Text = "IMPEGNO ALLA PRESENTAZIONE TELEMATICA"
        Me.grpImpegno.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optTIPO_IMPEGNO_2
        '
        Me.optTIPO_IMPEGNO_2.Location = New System.Drawing.Point(311, 70)
        Me.optTIPO_IMPEGNO_2.Name = "optTIPO_IMPEGNO_2"
        Me.optTIPO_IMPEGNO_2.Size = New System.Drawing.Size(217, 18)
        Me.optTIPO_IMPEGNO_2.TabIndex = 7
        Me.optTIPO_IMPEGNO_2.Text = "(2) Com. predisposta da chi effettua l'invio"
        Me.optTIPO_IMPEGNO_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optTIPO_IMPEGNO_1
        '
        Me.optTIPO_IMPEGNO_1.Checked = True
        Me.optTIPO_IMPEGNO_1.Location = New System.Drawing.Point(311, 45)
        Me.optTIPO_IMPEGNO_1.Name = "optTIPO_IMPEGNO_1"
        Me.optTIPO_IMPEGNO_1.Size = New System.Drawing.Size(246, 18)
        Me.optTIPO_IMPEGNO_1.TabIndex = 6
        Me.optTIPO_IMPEGNO_1.TabStop = True
        Me.optTIPO_IMPEGNO_1.Text = "(1) Comunicazione predisposta dal contribuente"
        Me.optTIPO_IMPEGNO_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtFIRMASTINT
        '
        Me.txtFIRMASTINT.Location = New System.Drawing.Point(6, 66)
        Me.txtFIRMASTINT.MaxLength = 30
        Me.txtFIRMASTINT.Name = "txtFIRMASTINT"
        Me.txtFIRMASTINT.Size = New System.Drawing.Size(300, 20)
        Me.txtFIRMASTINT.TabIndex = 5
        Me.txtFIRMASTINT.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(218, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Firma in stampa dell'intermediario (facoltativo)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATAIMPEGNO
        '
        Me.txtDATAIMPEGNO.Location = New System.Drawing.Point(437, 16)
        Me.txtDATAIMPEGNO.Mask = "00/00/0000"
        Me.txtDATAIMPEGNO.MaxLength = 10
        Me.txtDATAIMPEGNO.Name = "txtDATAIMPEGNO"
        Me.txtDATAIMPEGNO.Numeric = True
        Me.txtDATAIMPEGNO.Size = New System.Drawing.Size(81, 20)
        Me.txtDATAIMPEGNO.TabIndex = 3
        Me.txtDATAIMPEGNO.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtDATAIMPEGNO.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(340, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Data dell'impegno"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblINTCF
        '
        Me.lblINTCF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblINTCF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblINTCF.Location = New System.Drawing.Point(174, 16)
        Me.lblINTCF.Name = "lblINTCF"
        Me.lblINTCF.Size = New System.Drawing.Size(160, 20)
        Me.lblINTCF.TabIndex = 1
        Me.lblINTCF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(156, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Codice fiscale dell'intermediario:"
        '
        'grpFirma
        '
        Me.grpFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFirma.BackColor = System.Drawing.Color.Transparent
        Me.grpFirma.Controls.Add(Me.txtFIRMAST)
        Me.grpFirma.Controls.Add(Me.Label29)
        Me.grpFirma.Controls.Add(Me.txtDATAFIRMA)
        Me.grpFirma.Controls.Add(Me.Label7)
        Me.grpFirma.Location = New System.Drawing.Point(11, 330)
        Me.grpFirma.Name = "grpFirma"
        Me.grpFirma.Size = New System.Drawing.Size(399, 57)
        Me.grpFirma.TabIndex = 56
        Me.grpFirma.Text = "FIRMA"
        Me.grpFirma.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtFIRMAST
        '
        Me.txtFIRMAST.Location = New System.Drawing.Point(93, 31)
        Me.txtFIRMAST.MaxLength = 30
        Me.txtFIRMAST.Name = "txtFIRMAST"
        Me.txtFIRMAST.Size = New System.Drawing.Size(300, 20)
        Me.txtFIRMAST.TabIndex = 4
        Me.txtFIRMAST.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(90, 15)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(210, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Firma in stampa del dichiarante (facoltativo)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATAFIRMA
        '
        Me.txtDATAFIRMA.Location = New System.Drawing.Point(6, 31)
        Me.txtDATAFIRMA.Mask = "00/00/0000"
        Me.txtDATAFIRMA.MaxLength = 10
        Me.txtDATAFIRMA.Name = "txtDATAFIRMA"
        Me.txtDATAFIRMA.Numeric = True
        Me.txtDATAFIRMA.Size = New System.Drawing.Size(81, 20)
        Me.txtDATAFIRMA.TabIndex = 2
        Me.txtDATAFIRMA.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtDATAFIRMA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Data della firma"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpQA2
        '
        Me.grpQA2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpQA2.BackColor = System.Drawing.Color.Transparent
        Me.grpQA2.Controls.Add(Me.chkOPSTRAORDINARIE)
        Me.grpQA2.Controls.Add(Me.chkOPASSIMILATE)
        Me.grpQA2.Controls.Add(Me.chkCESSIONISANMARINO)
        Me.grpQA2.Controls.Add(Me.chkCESSIONIINTRA)
        Me.grpQA2.Controls.Add(Me.chkESPORTAZIONI)
        Me.grpQA2.Controls.Add(Me.chkDICIVAPRESENTATA)
        Me.grpQA2.Controls.Add(Me.Label51)
        Me.grpQA2.Location = New System.Drawing.Point(11, 265)
        Me.grpQA2.Name = "grpQA2"
        Me.grpQA2.Size = New System.Drawing.Size(792, 64)
        Me.grpQA2.TabIndex = 55
        Me.grpQA2.Text = "Quadro A - Operazioni che concorrono alla formazione del plafond"
        Me.grpQA2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkOPSTRAORDINARIE
        '
        Me.chkOPSTRAORDINARIE.AutoSize = True
        Me.chkOPSTRAORDINARIE.Location = New System.Drawing.Point(605, 41)
        Me.chkOPSTRAORDINARIE.Name = "chkOPSTRAORDINARIE"
        Me.chkOPSTRAORDINARIE.Size = New System.Drawing.Size(146, 17)
        Me.chkOPSTRAORDINARIE.TabIndex = 6
        Me.chkOPSTRAORDINARIE.Text = "Operazioni straordinarie (6)"
        Me.chkOPSTRAORDINARIE.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkOPASSIMILATE
        '
        Me.chkOPASSIMILATE.AutoSize = True
        Me.chkOPASSIMILATE.Location = New System.Drawing.Point(465, 41)
        Me.chkOPASSIMILATE.Name = "chkOPASSIMILATE"
        Me.chkOPASSIMILATE.Size = New System.Drawing.Size(134, 17)
        Me.chkOPASSIMILATE.TabIndex = 5
        Me.chkOPASSIMILATE.Text = "Operazioni assimilate (5)"
        Me.chkOPASSIMILATE.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkCESSIONISANMARINO
        '
        Me.chkCESSIONISANMARINO.AutoSize = True
        Me.chkCESSIONISANMARINO.Location = New System.Drawing.Point(298, 41)
        Me.chkCESSIONISANMARINO.Name = "chkCESSIONISANMARINO"
        Me.chkCESSIONISANMARINO.Size = New System.Drawing.Size(161, 17)
        Me.chkCESSIONISANMARINO.TabIndex = 4
        Me.chkCESSIONISANMARINO.Text = "Cessioni verso San Marino (4)"
        Me.chkCESSIONISANMARINO.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkCESSIONIINTRA
        '
        Me.chkCESSIONIINTRA.AutoSize = True
        Me.chkCESSIONIINTRA.Location = New System.Drawing.Point(140, 41)
        Me.chkCESSIONIINTRA.Name = "chkCESSIONIINTRA"
        Me.chkCESSIONIINTRA.Size = New System.Drawing.Size(152, 17)
        Me.chkCESSIONIINTRA.TabIndex = 3
        Me.chkCESSIONIINTRA.Text = "Cessioni intracomunitarie (3)"
        Me.chkCESSIONIINTRA.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkESPORTAZIONI
        '
        Me.chkESPORTAZIONI.AutoSize = True
        Me.chkESPORTAZIONI.Location = New System.Drawing.Point(34, 41)
        Me.chkESPORTAZIONI.Name = "chkESPORTAZIONI"
        Me.chkESPORTAZIONI.Size = New System.Drawing.Size(93, 17)
        Me.chkESPORTAZIONI.TabIndex = 2
        Me.chkESPORTAZIONI.Text = "Esportazioni (2)"
        Me.chkESPORTAZIONI.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkDICIVAPRESENTATA
        '
        Me.chkDICIVAPRESENTATA.AutoSize = True
        Me.chkDICIVAPRESENTATA.Location = New System.Drawing.Point(34, 18)
        Me.chkDICIVAPRESENTATA.Name = "chkDICIVAPRESENTATA"
        Me.chkDICIVAPRESENTATA.Size = New System.Drawing.Size(214, 17)
        Me.chkDICIVAPRESENTATA.TabIndex = 0
        Me.chkDICIVAPRESENTATA.Text = "Dichiarazione annuale IVA presentata (1)"
        Me.chkDICIVAPRESENTATA.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(22, 13)
        Me.Label51.TabIndex = 1
        Me.Label51.Text = "A2"
        '
        'grpQA1
        '
        Me.grpQA1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpQA1.BackColor = System.Drawing.Color.Transparent
        Me.grpQA1.Controls.Add(Me.optTIPOPLAFON_2)
        Me.grpQA1.Controls.Add(Me.optTIPOPLAFON_1)
        Me.grpQA1.Controls.Add(Me.Label50)
        Me.grpQA1.Location = New System.Drawing.Point(11, 227)
        Me.grpQA1.Name = "grpQA1"
        Me.grpQA1.Size = New System.Drawing.Size(208, 37)
        Me.grpQA1.TabIndex = 54
        Me.grpQA1.Text = "Quadro A - Tipo"
        Me.grpQA1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optTIPOPLAFON_2
        '
        Me.optTIPOPLAFON_2.Location = New System.Drawing.Point(145, 13)
        Me.optTIPOPLAFON_2.Name = "optTIPOPLAFON_2"
        Me.optTIPOPLAFON_2.Size = New System.Drawing.Size(68, 18)
        Me.optTIPOPLAFON_2.TabIndex = 2
        Me.optTIPOPLAFON_2.Text = "Mobile"
        Me.optTIPOPLAFON_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optTIPOPLAFON_1
        '
        Me.optTIPOPLAFON_1.Checked = True
        Me.optTIPOPLAFON_1.Location = New System.Drawing.Point(71, 13)
        Me.optTIPOPLAFON_1.Name = "optTIPOPLAFON_1"
        Me.optTIPOPLAFON_1.Size = New System.Drawing.Size(68, 18)
        Me.optTIPOPLAFON_1.TabIndex = 1
        Me.optTIPOPLAFON_1.TabStop = True
        Me.optTIPOPLAFON_1.Text = "Fisso"
        Me.optTIPOPLAFON_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "A1"
        '
        'grpDichiarazione
        '
        Me.grpDichiarazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDichiarazione.BackColor = System.Drawing.Color.Transparent
        Me.grpDichiarazione.Controls.Add(Me.UiGroupBox11)
        Me.grpDichiarazione.Controls.Add(Me.lblANNODICHIARAZIONE)
        Me.grpDichiarazione.Controls.Add(Me.optIMPORTAZIONI)
        Me.grpDichiarazione.Controls.Add(Me.optACQUISTI)
        Me.grpDichiarazione.Controls.Add(Me.txtDESCRIZIONEMERCE)
        Me.grpDichiarazione.Controls.Add(Me.Label15)
        Me.grpDichiarazione.Controls.Add(Me.Label16)
        Me.grpDichiarazione.Controls.Add(Me.Label21)
        Me.grpDichiarazione.Controls.Add(Me.Label22)
        Me.grpDichiarazione.Location = New System.Drawing.Point(11, 47)
        Me.grpDichiarazione.Name = "grpDichiarazione"
        Me.grpDichiarazione.Size = New System.Drawing.Size(792, 179)
        Me.grpDichiarazione.TabIndex = 50
        Me.grpDichiarazione.Text = "DICHIARAZIONE"
        Me.grpDichiarazione.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.Controls.Add(Me.optDicRif3)
        Me.UiGroupBox11.Controls.Add(Me.optDicRif2)
        Me.UiGroupBox11.Controls.Add(Me.optDicRif1)
        Me.UiGroupBox11.Controls.Add(Me.txtPERIODOA)
        Me.UiGroupBox11.Controls.Add(Me.Label46)
        Me.UiGroupBox11.Controls.Add(Me.txtPERIODODA)
        Me.UiGroupBox11.Controls.Add(Me.Label40)
        Me.UiGroupBox11.Controls.Add(Me.txtIMPFINOACONCORRENZA)
        Me.UiGroupBox11.Controls.Add(Me.Label42)
        Me.UiGroupBox11.Controls.Add(Me.txtIMPOPERAZIONE)
        Me.UiGroupBox11.Controls.Add(Me.Label44)
        Me.UiGroupBox11.Controls.Add(Me.Label45)
        Me.UiGroupBox11.Controls.Add(Me.Label34)
        Me.UiGroupBox11.Controls.Add(Me.Label23)
        Me.UiGroupBox11.Controls.Add(Me.Label12)
        Me.UiGroupBox11.Location = New System.Drawing.Point(9, 77)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(591, 95)
        Me.UiGroupBox11.TabIndex = 24
        Me.UiGroupBox11.Text = "LA DICHIARAZIONE SI RIFERISCE A:"
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optDicRif3
        '
        Me.optDicRif3.AutoSize = True
        Me.optDicRif3.Checked = True
        Me.optDicRif3.Location = New System.Drawing.Point(9, 71)
        Me.optDicRif3.Name = "optDicRif3"
        Me.optDicRif3.Size = New System.Drawing.Size(191, 17)
        Me.optDicRif3.TabIndex = 26
        Me.optDicRif3.TabStop = True
        Me.optDicRif3.Text = "operazioni comprese nel periodo da "
        Me.optDicRif3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optDicRif2
        '
        Me.optDicRif2.AutoSize = True
        Me.optDicRif2.Location = New System.Drawing.Point(9, 45)
        Me.optDicRif2.Name = "optDicRif2"
        Me.optDicRif2.Size = New System.Drawing.Size(195, 17)
        Me.optDicRif2.TabIndex = 25
        Me.optDicRif2.Text = "operazioni fino a concorrenza di euro"
        Me.optDicRif2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optDicRif1
        '
        Me.optDicRif1.AutoSize = True
        Me.optDicRif1.Location = New System.Drawing.Point(9, 19)
        Me.optDicRif1.Name = "optDicRif1"
        Me.optDicRif1.Size = New System.Drawing.Size(239, 17)
        Me.optDicRif1.TabIndex = 24
        Me.optDicRif1.Text = "una sola operazione per un importo fino a euro"
        Me.optDicRif1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtPERIODOA
        '
        Me.txtPERIODOA.Location = New System.Drawing.Point(455, 70)
        Me.txtPERIODOA.Mask = "00/00/0000"
        Me.txtPERIODOA.MaxLength = 10
        Me.txtPERIODOA.Name = "txtPERIODOA"
        Me.txtPERIODOA.Numeric = True
        Me.txtPERIODOA.Size = New System.Drawing.Size(116, 20)
        Me.txtPERIODOA.TabIndex = 22
        Me.txtPERIODOA.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtPERIODOA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(420, 74)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(13, 13)
        Me.Label46.TabIndex = 20
        Me.Label46.Text = "a"
        '
        'txtPERIODODA
        '
        Me.txtPERIODODA.Location = New System.Drawing.Point(290, 70)
        Me.txtPERIODODA.Mask = "00/00/0000"
        Me.txtPERIODODA.MaxLength = 10
        Me.txtPERIODODA.Name = "txtPERIODODA"
        Me.txtPERIODODA.Numeric = True
        Me.txtPERIODODA.Size = New System.Drawing.Size(116, 20)
        Me.txtPERIODODA.TabIndex = 19
        Me.txtPERIODODA.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtPERIODODA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(275, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "1"
        '
        'txtIMPFINOACONCORRENZA
        '
        Me.txtIMPFINOACONCORRENZA.DecimalDigits = 2
        Me.txtIMPFINOACONCORRENZA.Enabled = False
        Me.txtIMPFINOACONCORRENZA.Location = New System.Drawing.Point(290, 44)
        Me.txtIMPFINOACONCORRENZA.Name = "txtIMPFINOACONCORRENZA"
        Me.txtIMPFINOACONCORRENZA.Size = New System.Drawing.Size(116, 20)
        Me.txtIMPFINOACONCORRENZA.TabIndex = 15
        Me.txtIMPFINOACONCORRENZA.Text = "0,00"
        Me.txtIMPFINOACONCORRENZA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtIMPFINOACONCORRENZA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(275, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(13, 13)
        Me.Label42.TabIndex = 14
        Me.Label42.Text = "2"
        '
        'txtIMPOPERAZIONE
        '
        Me.txtIMPOPERAZIONE.DecimalDigits = 2
        Me.txtIMPOPERAZIONE.Enabled = False
        Me.txtIMPOPERAZIONE.Location = New System.Drawing.Point(290, 18)
        Me.txtIMPOPERAZIONE.Name = "txtIMPOPERAZIONE"
        Me.txtIMPOPERAZIONE.Size = New System.Drawing.Size(116, 20)
        Me.txtIMPOPERAZIONE.TabIndex = 11
        Me.txtIMPOPERAZIONE.Text = "0,00"
        Me.txtIMPOPERAZIONE.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtIMPOPERAZIONE.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(275, 74)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 13)
        Me.Label44.TabIndex = 18
        Me.Label44.Text = "3"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(440, 74)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(13, 13)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "4"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 79)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(565, 13)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "_____________________________________________________________________________________________"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(397, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "_________________________________________________________________"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(397, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "_________________________________________________________________"
        '
        'lblANNODICHIARAZIONE
        '
        Me.lblANNODICHIARAZIONE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblANNODICHIARAZIONE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblANNODICHIARAZIONE.Location = New System.Drawing.Point(411, 34)
        Me.lblANNODICHIARAZIONE.Name = "lblANNODICHIARAZIONE"
        Me.lblANNODICHIARAZIONE.Size = New System.Drawing.Size(38, 13)
        Me.lblANNODICHIARAZIONE.TabIndex = 5
        Me.lblANNODICHIARAZIONE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'optIMPORTAZIONI
        '
        Me.optIMPORTAZIONI.Enabled = False
        Me.optIMPORTAZIONI.Location = New System.Drawing.Point(102, 31)
        Me.optIMPORTAZIONI.Name = "optIMPORTAZIONI"
        Me.optIMPORTAZIONI.Size = New System.Drawing.Size(106, 18)
        Me.optIMPORTAZIONI.TabIndex = 3
        Me.optIMPORTAZIONI.Text = "IMPORTAZIONI"
        Me.optIMPORTAZIONI.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optACQUISTI
        '
        Me.optACQUISTI.Checked = True
        Me.optACQUISTI.Location = New System.Drawing.Point(9, 31)
        Me.optACQUISTI.Name = "optACQUISTI"
        Me.optACQUISTI.Size = New System.Drawing.Size(68, 18)
        Me.optACQUISTI.TabIndex = 1
        Me.optACQUISTI.TabStop = True
        Me.optACQUISTI.Text = "ACQUISTI"
        Me.optACQUISTI.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtDESCRIZIONEMERCE
        '
        Me.txtDESCRIZIONEMERCE.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDESCRIZIONEMERCE.Location = New System.Drawing.Point(180, 51)
        Me.txtDESCRIZIONEMERCE.MaxLength = 100
        Me.txtDESCRIZIONEMERCE.Name = "txtDESCRIZIONEMERCE"
        Me.txtDESCRIZIONEMERCE.Size = New System.Drawing.Size(601, 20)
        Me.txtDESCRIZIONEMERCE.TabIndex = 7
        Me.txtDESCRIZIONEMERCE.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(653, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Intendo avvalermi della facoltà, prevista per i soggetti che hanno effettuato ces" & _
            "sioni all'importazione od operazioni assimilate, di effettuare "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(83, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "o"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(214, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(190, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "senza applicazione dell'IVA nell'ANNO "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(169, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "e chiedo di acquistare o importare "
        '
        'grpNumero
        '
        Me.grpNumero.BackColor = System.Drawing.Color.Transparent
        Me.grpNumero.Controls.Add(Me.txtNUMERO)
        Me.grpNumero.Location = New System.Drawing.Point(11, 3)
        Me.grpNumero.Name = "grpNumero"
        Me.grpNumero.Size = New System.Drawing.Size(175, 43)
        Me.grpNumero.TabIndex = 59
        Me.grpNumero.Text = "N. da cui iniziare la generazione"
        Me.grpNumero.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtNUMERO
        '
        Me.txtNUMERO.DecimalDigits = 0
        Me.txtNUMERO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNUMERO.Location = New System.Drawing.Point(29, 16)
        Me.txtNUMERO.Name = "txtNUMERO"
        Me.txtNUMERO.Size = New System.Drawing.Size(116, 20)
        Me.txtNUMERO.TabIndex = 25
        Me.txtNUMERO.Text = "1"
        Me.txtNUMERO.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtNUMERO.Value = 1
        Me.txtNUMERO.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int64
        Me.txtNUMERO.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'frmGeneraModelliDaAnag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(811, 532)
        Me.Controls.Add(Me.tabGenModDaAnag)
        Me.Controls.Add(Me.UiStatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGeneraModelliDaAnag"
        Me.Text = "Generazione automatica modelli da anagrafiche"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGenModDaAnag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGenModDaAnag.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.rptcListaAna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage2.ResumeLayout(False)
        CType(Me.grpImpegno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpImpegno.ResumeLayout(False)
        Me.grpImpegno.PerformLayout()
        CType(Me.grpFirma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFirma.ResumeLayout(False)
        Me.grpFirma.PerformLayout()
        CType(Me.grpQA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpQA2.ResumeLayout(False)
        Me.grpQA2.PerformLayout()
        CType(Me.grpQA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpQA1.ResumeLayout(False)
        Me.grpQA1.PerformLayout()
        CType(Me.grpDichiarazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDichiarazione.ResumeLayout(False)
        Me.grpDichiarazione.PerformLayout()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.UiGroupBox11.PerformLayout()
        CType(Me.grpNumero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNumero.ResumeLayout(False)
        Me.grpNumero.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents UiStatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents tabGenModDaAnag As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcListaAna As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkAttivaFiltro As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents txtFiltro As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents grpDichiarazione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optDicRif3 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDicRif2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDicRif1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtPERIODOA As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtPERIODODA As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtIMPFINOACONCORRENZA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtIMPOPERAZIONE As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblANNODICHIARAZIONE As System.Windows.Forms.Label
    Friend WithEvents optIMPORTAZIONI As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optACQUISTI As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtDESCRIZIONEMERCE As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents grpImpegno As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTIPO_IMPEGNO_2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTIPO_IMPEGNO_1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtFIRMASTINT As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDATAIMPEGNO As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblINTCF As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents grpFirma As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtFIRMAST As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDATAFIRMA As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grpQA2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkOPSTRAORDINARIE As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkOPASSIMILATE As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCESSIONISANMARINO As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCESSIONIINTRA As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkESPORTAZIONI As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDICIVAPRESENTATA As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents grpQA1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTIPOPLAFON_2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTIPOPLAFON_1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmdGenera As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdModello As Janus.Windows.EditControls.UIButton
    Friend WithEvents grpNumero As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtNUMERO As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
