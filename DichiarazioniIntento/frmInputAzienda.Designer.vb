<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputAzienda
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
        Me.components = New System.ComponentModel.Container()
        Dim rptcLista_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputAzienda))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.rptcLista = New Janus.Windows.GridEX.GridEX()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmdModAutom = New Janus.Windows.EditControls.UIButton()
        Me.cmdImport = New Janus.Windows.EditControls.UIButton()
        Me.cmdIstruzioni_Ministeriali = New Janus.Windows.EditControls.UIButton()
        Me.cmdImportaTelematico = New Janus.Windows.EditControls.UIButton()
        Me.cmdTelematico = New Janus.Windows.EditControls.UIButton()
        Me.cmdEliminaAzienda = New Janus.Windows.EditControls.UIButton()
        Me.cmdHelp = New Janus.Windows.EditControls.UIButton()
        Me.cmdGestioneModello = New Janus.Windows.EditControls.UIButton()
        Me.cmdCreaNuova = New Janus.Windows.EditControls.UIButton()
        Me.cmdAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.ToolTipDoppioClick = New System.Windows.Forms.ToolTip(Me.components)
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.rptcLista)
        Me.UiGroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(640, 277)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Selezione Azienda Dichiarante"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'rptcLista
        '
        Me.rptcLista.AcceptsEscape = False
        Me.rptcLista.AllowColumnDrag = False
        Me.rptcLista.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcLista.AlternatingColors = True
        Me.rptcLista.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.rptcLista.CenterSingleCard = False
        Me.rptcLista.ColumnAutoResize = True
        Me.rptcLista.ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        rptcLista_DesignTimeLayout.LayoutString = resources.GetString("rptcLista_DesignTimeLayout.LayoutString")
        Me.rptcLista.DesignTimeLayout = rptcLista_DesignTimeLayout
        Me.rptcLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptcLista.DynamicFiltering = True
        Me.rptcLista.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.rptcLista.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.rptcLista.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.rptcLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcLista.GroupByBoxVisible = False
        Me.rptcLista.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.rptcLista.Location = New System.Drawing.Point(3, 16)
        Me.rptcLista.Name = "rptcLista"
        Me.rptcLista.SettingsKey = "rptcLista"
        Me.rptcLista.Size = New System.Drawing.Size(634, 258)
        Me.rptcLista.TabIndex = 0
        Me.rptcLista.UseCompatibleTextRendering = True
        Me.rptcLista.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Controls.Add(Me.cmdModAutom)
        Me.UiGroupBox2.Controls.Add(Me.cmdImport)
        Me.UiGroupBox2.Controls.Add(Me.cmdIstruzioni_Ministeriali)
        Me.UiGroupBox2.Controls.Add(Me.cmdImportaTelematico)
        Me.UiGroupBox2.Controls.Add(Me.cmdTelematico)
        Me.UiGroupBox2.Controls.Add(Me.cmdEliminaAzienda)
        Me.UiGroupBox2.Controls.Add(Me.cmdHelp)
        Me.UiGroupBox2.Controls.Add(Me.cmdGestioneModello)
        Me.UiGroupBox2.Controls.Add(Me.cmdCreaNuova)
        Me.UiGroupBox2.Controls.Add(Me.cmdAnnulla)
        Me.UiGroupBox2.Location = New System.Drawing.Point(2, 278)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(640, 135)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'cmdModAutom
        '
        Me.cmdModAutom.Image = CType(resources.GetObject("cmdModAutom.Image"), System.Drawing.Image)
        Me.cmdModAutom.Location = New System.Drawing.Point(297, 70)
        Me.cmdModAutom.Name = "cmdModAutom"
        Me.cmdModAutom.Size = New System.Drawing.Size(196, 54)
        Me.cmdModAutom.TabIndex = 12
        Me.cmdModAutom.Text = "&Generazione automatica dichiarazioni da anagrafiche"
        Me.cmdModAutom.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdImport
        '
        Me.cmdImport.Image = CType(resources.GetObject("cmdImport.Image"), System.Drawing.Image)
        Me.cmdImport.Location = New System.Drawing.Point(297, 14)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(196, 48)
        Me.cmdImport.TabIndex = 11
        Me.cmdImport.Text = "&Importa anagrafiche e genera dichiarazioni"
        Me.cmdImport.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdIstruzioni_Ministeriali
        '
        Me.cmdIstruzioni_Ministeriali.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdIstruzioni_Ministeriali.Image = CType(resources.GetObject("cmdIstruzioni_Ministeriali.Image"), System.Drawing.Image)
        Me.cmdIstruzioni_Ministeriali.Location = New System.Drawing.Point(508, 14)
        Me.cmdIstruzioni_Ministeriali.Name = "cmdIstruzioni_Ministeriali"
        Me.cmdIstruzioni_Ministeriali.Size = New System.Drawing.Size(124, 24)
        Me.cmdIstruzioni_Ministeriali.TabIndex = 10
        Me.cmdIstruzioni_Ministeriali.Text = "&Istruzioni Ministeriali"
        Me.cmdIstruzioni_Ministeriali.ToolTipText = "Istruzioni Ministeriali"
        Me.cmdIstruzioni_Ministeriali.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdImportaTelematico
        '
        Me.cmdImportaTelematico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImportaTelematico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportaTelematico.Image = CType(resources.GetObject("cmdImportaTelematico.Image"), System.Drawing.Image)
        Me.cmdImportaTelematico.Location = New System.Drawing.Point(147, 70)
        Me.cmdImportaTelematico.Name = "cmdImportaTelematico"
        Me.cmdImportaTelematico.Size = New System.Drawing.Size(144, 54)
        Me.cmdImportaTelematico.TabIndex = 3
        Me.cmdImportaTelematico.Text = "Importa dichiarazione da File Telematico "
        Me.cmdImportaTelematico.ToolTipText = "Importa File"
        Me.cmdImportaTelematico.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdTelematico
        '
        Me.cmdTelematico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTelematico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTelematico.Image = CType(resources.GetObject("cmdTelematico.Image"), System.Drawing.Image)
        Me.cmdTelematico.Location = New System.Drawing.Point(147, 14)
        Me.cmdTelematico.Name = "cmdTelematico"
        Me.cmdTelematico.Size = New System.Drawing.Size(144, 48)
        Me.cmdTelematico.TabIndex = 2
        Me.cmdTelematico.Text = "Crea File Telematico"
        Me.cmdTelematico.ToolTipText = "Crea File"
        Me.cmdTelematico.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEliminaAzienda
        '
        Me.cmdEliminaAzienda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminaAzienda.Image = CType(resources.GetObject("cmdEliminaAzienda.Image"), System.Drawing.Image)
        Me.cmdEliminaAzienda.Location = New System.Drawing.Point(8, 100)
        Me.cmdEliminaAzienda.Name = "cmdEliminaAzienda"
        Me.cmdEliminaAzienda.Size = New System.Drawing.Size(133, 24)
        Me.cmdEliminaAzienda.TabIndex = 4
        Me.cmdEliminaAzienda.Text = "&Elimina Azienda"
        Me.cmdEliminaAzienda.ToolTipText = "Elimina Azienda"
        Me.cmdEliminaAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.Location = New System.Drawing.Point(507, 44)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(124, 24)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "&Help in linea"
        Me.cmdHelp.ToolTipText = "Help in linea"
        Me.cmdHelp.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdGestioneModello
        '
        Me.cmdGestioneModello.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGestioneModello.Enabled = False
        Me.cmdGestioneModello.Image = CType(resources.GetObject("cmdGestioneModello.Image"), System.Drawing.Image)
        Me.cmdGestioneModello.Location = New System.Drawing.Point(8, 14)
        Me.cmdGestioneModello.Name = "cmdGestioneModello"
        Me.cmdGestioneModello.Size = New System.Drawing.Size(133, 48)
        Me.cmdGestioneModello.TabIndex = 0
        Me.cmdGestioneModello.Text = "&Gestione dichiarazione"
        Me.cmdGestioneModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdCreaNuova
        '
        Me.cmdCreaNuova.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCreaNuova.Image = CType(resources.GetObject("cmdCreaNuova.Image"), System.Drawing.Image)
        Me.cmdCreaNuova.Location = New System.Drawing.Point(8, 70)
        Me.cmdCreaNuova.Name = "cmdCreaNuova"
        Me.cmdCreaNuova.Size = New System.Drawing.Size(133, 24)
        Me.cmdCreaNuova.TabIndex = 1
        Me.cmdCreaNuova.Text = "&Crea Nuova Azienda"
        Me.cmdCreaNuova.ToolTipText = "Crea Nuova Azienda"
        Me.cmdCreaNuova.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Image = CType(resources.GetObject("cmdAnnulla.Image"), System.Drawing.Image)
        Me.cmdAnnulla.Location = New System.Drawing.Point(508, 100)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(124, 24)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "&Esci"
        Me.cmdAnnulla.ToolTipText = "Esci"
        Me.cmdAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'ToolTipDoppioClick
        '
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'frmInputAzienda
        '
        Me.AcceptButton = Me.cmdGestioneModello
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(645, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(651, 447)
        Me.Name = "frmInputAzienda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dichiarazione d'Intento 2016"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcLista As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdCreaNuova As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolTipDoppioClick As System.Windows.Forms.ToolTip
    Friend WithEvents cmdGestioneModello As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdHelp As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEliminaAzienda As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdTelematico As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdImportaTelematico As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdIstruzioni_Ministeriali As Janus.Windows.EditControls.UIButton
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents cmdModAutom As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdImport As Janus.Windows.EditControls.UIButton
End Class
