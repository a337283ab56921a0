' Loads a drawing into the vgctrl40 control and lets buttons inspect and edit it: they report how
' many units the sheet or a named group holds, step through units by selecting each in turn, and
' build, shrink or delete a group made from two named polylines. DaozhaGroup is looked up once at
' load and then reused by two buttons, so the form must load before they are clicked. The last two
' buttons find the created group again by its name, so they only act after it exists on the sheet.
Imports vgctrl40
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Set in Form1_Load and read by Button2 and Button4.
    ''' </summary>
    Dim DaozhaGroup As IGroup
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载图形，进行设计
        Axvgctrl1.Design("Test.tbl")
        'Test.tbl 在Debug或Release目录下面
        '考察名字叫 DaozhaGroup 的分组是否存在
        DaozhaGroup = Axvgctrl1.ActiveSheet.GroupByName("DaozhaGroup")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(Axvgctrl1.ActiveSheet.UnitCount.ToString, MsgBoxStyle.Information)
        'UnitCount 是Sheet对象的属性，获取图形总数。
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox(DaozhaGroup.UnitCount.ToString, MsgBoxStyle.Information)
        '获得包括的刀闸分组里面的图形总数
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'UnitCount 是Sheet对象的属性，获取图形总数。
        'Units 是Sheet对象的属性，通过数组下标(0,1...)获取第几个图形。
        Dim Unit As IUnit
        Dim i As Integer
        ' The counter runs from 1 so the message can number units from 1, while Units is indexed
        ' from 0, hence i - 1; with UnitCount 3, Units(0) to Units(2) are read, and with 0 the
        ' body never runs.
        For i = 1 To Axvgctrl1.ActiveSheet.UnitCount
            Unit = Axvgctrl1.ActiveSheet.Units(i - 1)
            ' Clearing first leaves only the current unit selected, so the view highlights one
            ' unit per message.
            Axvgctrl1.ActiveSheet.Selection.Clear()
            '先清空选择
            Axvgctrl1.ActiveSheet.Selection.Add(Unit)
            '将当前的单元添加到选择集中，视图也将有所反应
            MsgBox("第" & i.ToString & "个图形，名叫： " & Unit.Name, MsgBoxStyle.Information)
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Unit As IUnit
        Dim i As Integer
        ' Same walk as Button3, limited to the units in DaozhaGroup.
        For i = 1 To DaozhaGroup.UnitCount
            Unit = DaozhaGroup.Units(i - 1)
            Axvgctrl1.ActiveSheet.Selection.Clear()
            '先清空选择
            Axvgctrl1.ActiveSheet.Selection.Add(Unit)
            '将当前的单元添加到选择集中，视图也将有所反应
            MsgBox("第" & i.ToString & "个图形，名叫： " & Unit.Name, MsgBoxStyle.Information)
            '这个时候可以通过脚本访问这个图形。
        Next
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Line1, Line2 As ILine
        Line1 = Axvgctrl1.ActiveSheet.UnitByName("折线3")
        Line2 = Axvgctrl1.ActiveSheet.UnitByName("折线4")

        ' AddGroup takes no arguments, so the selection must hold exactly the two polylines before
        ' it is called.
        Axvgctrl1.ActiveSheet.Selection.Clear()
        Axvgctrl1.ActiveSheet.Selection.Add(Line1)
        Axvgctrl1.ActiveSheet.Selection.Add(Line2)
        '将两个单元添加到选择集中，加入分组，这样的分组和VG比较类似，将不和UNDO\REDO进行结合
        Dim Group1 As IGroup = Axvgctrl1.ActiveSheet.AddGroup
        ' This name is the key Button6 and Button7 use with GroupByName.
        Group1.Name = "红色箭头单元组"
        MsgBox("箭头单元组建立！里面有两个单元,文件保存时，这个单元组将被保存。")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Line1, Line2 As ILine
        Line1 = Axvgctrl1.ActiveSheet.UnitByName("折线3")
        Line2 = Axvgctrl1.ActiveSheet.UnitByName("折线4")
        Dim Group1 As IGroup
        Group1 = Axvgctrl1.ActiveSheet.GroupByName("红色箭头单元组")
        ' Only acts when the name lookup found a group; if it holds just the two polylines, the
        ' message then reports 0.
        If Group1 Is Nothing = False Then
            Group1.Remove(Line1)
            Group1.Remove(Line2)
            MsgBox("红色箭头单元组现在还有" & Group1.UnitCount.ToString & "个图形")
        Else
            MsgBox("您还没有建立这个单元组")
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Group1 As IGroup
        Group1 = Axvgctrl1.ActiveSheet.GroupByName("红色箭头单元组")
        If Group1 Is Nothing = False Then
            Axvgctrl1.ActiveSheet.DeleteGroup(Group1)
            ' GroupCount is read after DeleteGroup, so it no longer includes the removed group.
            MsgBox("现在已经删除了红色箭头单元组，现在页面上有" & Axvgctrl1.ActiveSheet.GroupCount.ToString & "个单元组")
        Else
            MsgBox("没有红色箭头单元组")
        End If
    End Sub
End Class
