<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBig = New System.Windows.Forms.TextBox()
        Me.cmdLUPA = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBig
        '
        Me.TextBig.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBig.Location = New System.Drawing.Point(12, 12)
        Me.TextBig.Multiline = True
        Me.TextBig.Name = "TextBig"
        Me.TextBig.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBig.Size = New System.Drawing.Size(560, 300)
        Me.TextBig.TabIndex = 0
        '
        'cmdLUPA
        '
        Me.cmdLUPA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLUPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdLUPA.Location = New System.Drawing.Point(497, 322)
        Me.cmdLUPA.Name = "cmdLUPA"
        Me.cmdLUPA.Size = New System.Drawing.Size(75, 27)
        Me.cmdLUPA.TabIndex = 1
        Me.cmdLUPA.Text = "LUPA"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.cmdLUPA)
        Me.Controls.Add(Me.TextBig)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRINOLIA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBig As System.Windows.Forms.TextBox
    Friend WithEvents cmdLUPA As System.Windows.Forms.Button
End Class
