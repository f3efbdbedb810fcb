<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnding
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnding))
        Me.pnlEnding = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlEnding
        '
        Me.pnlEnding.BackgroundImage = CType(resources.GetObject("pnlEnding.BackgroundImage"), System.Drawing.Image)
        Me.pnlEnding.Location = New System.Drawing.Point(12, 12)
        Me.pnlEnding.Name = "pnlEnding"
        Me.pnlEnding.Size = New System.Drawing.Size(617, 283)
        Me.pnlEnding.TabIndex = 0
        '
        'frmEnding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 309)
        Me.Controls.Add(Me.pnlEnding)
        Me.Name = "frmEnding"
        Me.Text = "Ending"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEnding As System.Windows.Forms.Panel
End Class
