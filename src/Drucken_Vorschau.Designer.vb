<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Drucken_Vorschau
    Inherits System.Windows.Forms.UserControl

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
        Me.ToolStrip_Vorschau = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewControl_Vorschau = New System.Windows.Forms.PrintPreviewControl()
        Me.PrintDialog_Vorschau = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip_Vorschau.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip_Vorschau
        '
        Me.ToolStrip_Vorschau.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Drucken})
        Me.ToolStrip_Vorschau.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Vorschau.Name = "ToolStrip_Vorschau"
        Me.ToolStrip_Vorschau.Size = New System.Drawing.Size(600, 25)
        Me.ToolStrip_Vorschau.TabIndex = 0
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Image = Global.Plugin_Terminliste.My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripButton_Drucken.Text = "Drucken"
        '
        'PrintPreviewControl_Vorschau
        '
        Me.PrintPreviewControl_Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl_Vorschau.Location = New System.Drawing.Point(0, 25)
        Me.PrintPreviewControl_Vorschau.Name = "PrintPreviewControl_Vorschau"
        Me.PrintPreviewControl_Vorschau.Size = New System.Drawing.Size(600, 425)
        Me.PrintPreviewControl_Vorschau.TabIndex = 1
        '
        'PrintDialog_Vorschau
        '
        Me.PrintDialog_Vorschau.UseEXDialog = True
        '
        'Drucken_Vorschau
        '
        Me.Controls.Add(Me.PrintPreviewControl_Vorschau)
        Me.Controls.Add(Me.ToolStrip_Vorschau)
        Me.Name = "Drucken_Vorschau"
        Me.Size = New System.Drawing.Size(600, 450)
        Me.ToolStrip_Vorschau.ResumeLayout(False)
        Me.ToolStrip_Vorschau.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Vorschau As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewControl_Vorschau As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDialog_Vorschau As System.Windows.Forms.PrintDialog

End Class
