Namespace Sys
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TextBox_AD0 = New System.Windows.Forms.TextBox
        Me.TextBox_AD1 = New System.Windows.Forms.TextBox
        Me.TextBox_AD2 = New System.Windows.Forms.TextBox
        Me.TextBox_AD5 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox_AD3 = New System.Windows.Forms.TextBox
        Me.TextBox_AD4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextBox_AD0
        '
        Me.TextBox_AD0.Location = New System.Drawing.Point(203, 32)
        Me.TextBox_AD0.Name = "TextBox_AD0"
        Me.TextBox_AD0.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD0.TabIndex = 0
        '
        'TextBox_AD1
        '
        Me.TextBox_AD1.Location = New System.Drawing.Point(203, 101)
        Me.TextBox_AD1.Name = "TextBox_AD1"
        Me.TextBox_AD1.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD1.TabIndex = 1
        '
        'TextBox_AD2
        '
        Me.TextBox_AD2.Location = New System.Drawing.Point(203, 163)
        Me.TextBox_AD2.Name = "TextBox_AD2"
        Me.TextBox_AD2.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD2.TabIndex = 2
        '
        'TextBox_AD5
        '
        Me.TextBox_AD5.Location = New System.Drawing.Point(456, 169)
        Me.TextBox_AD5.Name = "TextBox_AD5"
        Me.TextBox_AD5.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD5.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(101, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "X轴速度"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "X轴加速度"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(71, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "X轴逻辑位置计数器"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(346, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Y轴逻辑位置计数器"
        '
        'Timer1
        '
        '
        'TextBox_AD3
        '
        Me.TextBox_AD3.Location = New System.Drawing.Point(456, 38)
        Me.TextBox_AD3.Name = "TextBox_AD3"
        Me.TextBox_AD3.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD3.TabIndex = 8
        '
        'TextBox_AD4
        '
        Me.TextBox_AD4.Location = New System.Drawing.Point(456, 107)
        Me.TextBox_AD4.Name = "TextBox_AD4"
        Me.TextBox_AD4.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_AD4.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(376, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Y轴速度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(370, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Y轴加速度"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 290)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_AD4)
        Me.Controls.Add(Me.TextBox_AD3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_AD5)
        Me.Controls.Add(Me.TextBox_AD2)
        Me.Controls.Add(Me.TextBox_AD1)
        Me.Controls.Add(Me.TextBox_AD0)
        Me.Name = "Form1"
        Me.Text = "PXI1010_直线S曲线2轴同时启动"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_AD0 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AD1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AD2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AD5 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox_AD3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AD4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
End Namespace
