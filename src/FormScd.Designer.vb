Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class FormScd
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents _L_4 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormScd))
        Me._L_4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_L_4
        '
        Me._L_4.AutoSize = True
        Me._L_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._L_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._L_4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_4.ForeColor = System.Drawing.Color.Blue
        Me._L_4.Location = New System.Drawing.Point(0, 0)
        Me._L_4.Margin = New System.Windows.Forms.Padding(0)
        Me._L_4.Name = "_L_4"
        Me._L_4.Padding = New System.Windows.Forms.Padding(3)
        Me._L_4.Size = New System.Drawing.Size(18, 19)
        Me._L_4.TabIndex = 0
        Me._L_4.Text = "_"
        Me._L_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FormScd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(128, 41)
        Me.ControlBox = False
        Me.Controls.Add(Me._L_4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormScd"
        Me.Opacity = 0.8R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
