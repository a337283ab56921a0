''' <summary>
''' Loads the drawing file test.tbl into the Axvgctrl1 control when the form loads, and keeps two
''' units of its active sheet, found by name, in fields. Six buttons then read or change those
''' units: Button1, Button2, Button3 and Button5 work on Text1's background colour and text, while
''' Button4 and Button6 toggle and show Daozha1's IsOff property.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Both fields are assigned only in Form1_Load, and every button handler uses one of them.
    ''' </summary>
    Private Text1 As vgctrl40.IText
    Private Daozha1 As vgctrl40.IElliment
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Axvgctrl1.Run("test.tbl")
        '将图形文件test.tbl读入进来。
        Text1 = Axvgctrl1.ActiveSheet.UnitByName("Text1")
        '通过文字单元的名称来访问该文字单元。
        Daozha1 = Axvgctrl1.ActiveSheet.UnitByName("水平刀闸1")
        '通过图形单元在图形单元树中的名称访问该图形单元
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Text1.BackColor = 255
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("文字单元的颜色是：" + Text1.BackColor.ToString, MsgBoxStyle.Information, "信息")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Text1.Text = "你好"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim b As Boolean
        ' The property value is converted implicitly to Boolean, and its negation is written back,
        ' so each click flips IsOff.
        b = Daozha1.GetPropertyValue("IsOff")
        Daozha1.SetPropertyValue("IsOff", Not (b))
        '对该图形单元设置“是否刀闸闭合”属性
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("文字单元的内容是：" + Text1.Text, MsgBoxStyle.Information, "信息")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim b As Boolean
        Dim s As String
        s = "False"
        b = Daozha1.GetPropertyValue("IsOff")
        ' s starts as "False" and changes only when IsOff is true, so the message shows one of
        ' those two words.
        If b Then s = "True"
        MsgBox("刀闸的状态是：" + s, MsgBoxStyle.Information, "信息")
    End Sub
End Class
