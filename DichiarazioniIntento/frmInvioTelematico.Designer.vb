<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvioTelematico
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim rptcLista_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvioTelematico))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.rptcLista = New Janus.Windows.GridEX.GridEX()
        Me.cmdCreaFile = New Janus.Windows.EditControls.UIButton()
        Me.cmdChiudi = New Janus.Windows.EditControls.UIButton()
        Me.SaveFileDialogTelematico = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'rptcLista
        '
        Me.rptcLista.AllowColumnDrag = False
        Me.rptcLista.AlternatingColors = True
        Me.rptcLista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rptcLista.ColumnAutoResize = True
        rptcLista_DesignTimeLayout.LayoutString = resources.GetString("rptcLista_DesignTimeLayout.LayoutString")
        Me.rptcLista.DesignTimeLayout = rptcLista_DesignTimeLayout
        Me.rptcLista.GroupByBoxVisible = False
        Me.rptcLista.Location = New System.Drawing.Point(12, 12)
        Me.rptcLista.Name = "rptcLista"
        Me.rptcLista.Size = New System.Drawing.Size(736, 380)
        Me.rptcLista.TabIndex = 0
        Me.rptcLista.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdCreaFile
        '
        Me.cmdCreaFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreaFile.Location = New System.Drawing.Point(540, 402)
        Me.cmdCreaFile.Name = "cmdCreaFile"
        Me.cmdCreaFile.Size = New System.Drawing.Size(100, 30)
        Me.cmdCreaFile.TabIndex = 1
        Me.cmdCreaFile.Text = "&Crea file"
        Me.cmdCreaFile.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(648, 402)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(100, 30)
        Me.cmdChiudi.TabIndex = 2
        Me.cmdChiudi.Text = "C&hiudi"
        Me.cmdChiudi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'SaveFileDialogTelematico
        '
        Me.SaveFileDialogTelematico.Filter = "File telematico (*.txt)|*.txt|Tutti i file (*.*)|*.*"
        Me.SaveFileDialogTelematico.Title = "Crea file telematico"
        '
        'frmInvioTelematico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(760, 444)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdCreaFile)
        Me.Controls.Add(Me.rptcLista)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInvioTelematico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crea file telematico: dichiarazioni da inviare"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents rptcLista As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmdCreaFile As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdChiudi As Janus.Windows.EditControls.UIButton
    Friend WithEvents SaveFileDialogTelematico As System.Windows.Forms.SaveFileDialog
End Class
