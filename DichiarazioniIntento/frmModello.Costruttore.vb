<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each form instance starts with ControllaUscita set and the other two flags clear. Nothing in
    ''' this file changes them, so any change of state happens in the other part of this partial
    ''' class.
    ''' </summary>
    Private ControllaUscita As Boolean = True
    Private Anomalia As Boolean = False
    Private InviaFile As Boolean = False

    ''' <summary>
    ''' Code that reads or sets the control fields below must run after InitializeComponent. Until
    ''' something assigns them, every WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form always releases its window handle and child
        ' controls, even if disposing the component container throws.
        Try
            ' Managed objects are released only when disposing is True. On the finalizer path
            ' (False), other managed objects may already have been finalized. The Nothing check
            ' covers the case where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
