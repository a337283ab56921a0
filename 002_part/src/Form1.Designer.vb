Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    Friend WithEvents Axvgctrl1 As Axvgctrl40.Axvgctrl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Axvgctrl1 = New Axvgctrl40.Axvgctrl
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        CType(Me.Axvgctrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Axvgctrl1
        '
        Me.Axvgctrl1.Enabled = True
        Me.Axvgctrl1.Location = New System.Drawing.Point(16, 16)
        Me.Axvgctrl1.Name = "Axvgctrl1"
        Me.Axvgctrl1.OcxState = CType(resources.GetObject("Axvgctrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Axvgctrl1.Size = New System.Drawing.Size(440, 464)
        Me.Axvgctrl1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(464, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "得到页面上图形总数"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(464, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "得到刀闸总数"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(464, 96)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(160, 32)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "循环遍历每一个图形"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(464, 136)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(160, 32)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "循环遍历每一个刀闸"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(464, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 128)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "在这个例子中，您可以看到图形是如何被遍历访问的，图形是如何分组的。通过对不同类型的图形进行分组" & _
        "，您便可以更清晰地建立对图形的管理。图形单元组是允许动态管理的，可以添加、删除单元，可以同时建立多个单元组。"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(464, 176)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(160, 32)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "建立红色箭头单元组"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(464, 216)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(160, 32)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "清空红色箭头单元组"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(464, 256)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(160, 32)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "删除红色箭头单元组"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(640, 493)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Axvgctrl1)
        Me.Name = "Form1"
        Me.Text = "图形的管理"
        CType(Me.Axvgctrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
