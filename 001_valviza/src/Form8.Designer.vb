<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.L45 = New System.Windows.Forms.Label()
        Me.L50 = New System.Windows.Forms.Label()
        Me.L67 = New System.Windows.Forms.Label()
        Me.L9 = New System.Windows.Forms.Label()
        Me.L63 = New System.Windows.Forms.Label()
        Me.PShuJu = New System.Windows.Forms.Panel()
        Me.PLogo = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'L45 (main title)
        '
        Me.L45.AutoSize = True
        Me.L45.BackColor = System.Drawing.Color.Transparent
        Me.L45.Name = "L45"
        Me.L45.Visible = False
        '
        'L50 (subtitle)
        '
        Me.L50.AutoSize = True
        Me.L50.BackColor = System.Drawing.Color.Transparent
        Me.L50.Name = "L50"
        Me.L50.Visible = False
        '
        'L67 (content one)
        '
        Me.L67.AutoSize = True
        Me.L67.BackColor = System.Drawing.Color.Transparent
        Me.L67.Name = "L67"
        Me.L67.Visible = False
        '
        'L9 (content two)
        '
        Me.L9.AutoSize = True
        Me.L9.BackColor = System.Drawing.Color.Transparent
        Me.L9.Name = "L9"
        Me.L9.Visible = False
        '
        'L63 (date)
        '
        Me.L63.AutoSize = True
        Me.L63.BackColor = System.Drawing.Color.Transparent
        Me.L63.Name = "L63"
        Me.L63.Visible = False
        '
        'PShuJu (摇号结果内容区)
        '
        Me.PShuJu.BackColor = System.Drawing.Color.Transparent
        Me.PShuJu.Name = "PShuJu"
        '
        'PLogo
        '
        Me.PLogo.BackColor = System.Drawing.Color.Transparent
        Me.PLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PLogo.Name = "PLogo"
        Me.PLogo.Visible = False
        '
        'Form8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.PLogo)
        Me.Controls.Add(Me.PShuJu)
        Me.Controls.Add(Me.L63)
        Me.Controls.Add(Me.L9)
        Me.Controls.Add(Me.L67)
        Me.Controls.Add(Me.L50)
        Me.Controls.Add(Me.L45)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form8"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "摇号结果"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L45 As System.Windows.Forms.Label
    Friend WithEvents L50 As System.Windows.Forms.Label
    Friend WithEvents L67 As System.Windows.Forms.Label
    Friend WithEvents L9 As System.Windows.Forms.Label
    Friend WithEvents L63 As System.Windows.Forms.Label
    Friend WithEvents PShuJu As System.Windows.Forms.Panel
    Friend WithEvents PLogo As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
