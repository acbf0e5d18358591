<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaFile))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdImporta = New Janus.Windows.EditControls.UIButton()
        Me.cmdChiudi = New Janus.Windows.EditControls.UIButton()
        Me.OpenFileDialogTelematico = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Le dichiarazioni del file telematico scelto vengono aggiunte come già inviate; le" & _
            " aziende che mancano, cercate per codice fiscale, vengono create."
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(220, 66)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(100, 30)
        Me.cmdImporta.TabIndex = 1
        Me.cmdImporta.Text = "&Importa file..."
        Me.cmdImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(328, 66)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(100, 30)
        Me.cmdChiudi.TabIndex = 2
        Me.cmdChiudi.Text = "C&hiudi"
        Me.cmdChiudi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'OpenFileDialogTelematico
        '
        Me.OpenFileDialogTelematico.Filter = "File telematico (*.txt)|*.txt|Tutti i file (*.*)|*.*"
        Me.OpenFileDialogTelematico.Title = "Apri file telematico"
        '
        'frmImportaFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(440, 108)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa dichiarazioni da file telematico"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdImporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdChiudi As Janus.Windows.EditControls.UIButton
    Friend WithEvents OpenFileDialogTelematico As System.Windows.Forms.OpenFileDialog
End Class
