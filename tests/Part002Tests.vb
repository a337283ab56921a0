Imports 图形的管理

Public Class Part002Tests
    <Fact>
    Sub StartDesignsDrawing()
        Using f As New Form1
            f.Show()
            ' The page named 主接线图 is set up at startup with one group, before any button is
            ' clicked.
            Assert.Equal("主接线图", f.Axvgctrl1.ActiveSheet.Name)
            Assert.Equal(1, f.Axvgctrl1.ActiveSheet.GroupCount)
        End Using
    End Sub

    <Fact>
    Sub Button1CountsUnits()
        Using f As New Form1
            f.Show()
            ' Button1 shows a single message box whose text is the unit count, 9.
            Assert.Equal({"9"}, ClickAndRead(f.Button1))
        End Using
    End Sub

    <Fact>
    Sub Button2CountsSwitches()
        Using f As New Form1
            f.Show()
            ' Three of the nine units are counted by Button2.
            Assert.Equal({"3"}, ClickAndRead(f.Button2))
        End Using
    End Sub

    <Fact>
    Sub Button3WalksUnits()
        Using f As New Form1
            f.Show()
            ' The walk shows one message per unit, nine in all, in page order from 标题 to 说明.
            Dim texts = ClickAndRead(f.Button3)
            Assert.Equal(9, texts.Count)
            Assert.Equal("第1个图形，名叫： 标题", texts(0))
            Assert.Equal("第9个图形，名叫： 说明", texts(8))
            Dim sheet As Axvgctrl40.Sheet = f.Axvgctrl1.ActiveSheet
            ' After the walk only the last unit is selected, so each step of the walk changes the
            ' selection.
            Assert.Equal({"说明"}, sheet.Selected.Units.Select(Function(u) u.Name))
        End Using
    End Sub

    <Fact>
    Sub Button4WalksSwitches()
        Using f As New Form1
            f.Show()
            Assert.Equal({"第1个图形，名叫： 水平刀闸1", "第2个图形，名叫： 水平刀闸2", "第3个图形，名叫： 垂直刀闸1"}, ClickAndRead(f.Button4))
        End Using
    End Sub

    <Fact>
    Sub Button5GroupsArrows()
        Using f As New Form1
            f.Show()
            ClickAndRead(f.Button3)
            ClickAndRead(f.Button5)
            Dim group = f.Axvgctrl1.ActiveSheet.GroupByName("红色箭头单元组")
            ' Button5 creates 红色箭头单元组 holding exactly 折线3 and 折线4, in that order.
            Assert.Equal({"折线3", "折线4"}, {group.Units(0).Name, group.Units(1).Name})
            Assert.Equal(2, group.UnitCount)
        End Using
    End Sub

    <Fact>
    Sub Button6EmptiesGroupOrSaysThereIsNone()
        Using f As New Form1
            f.Show()
            ' Before Button5 runs, Button6 only reports that the group does not exist.
            Assert.Equal({"您还没有建立这个单元组"}, ClickAndRead(f.Button6))
            ClickAndRead(f.Button5)
            ' Button6 empties the group but keeps it, so the page now has the starting group plus
            ' this one.
            Assert.Equal({"红色箭头单元组现在还有0个图形"}, ClickAndRead(f.Button6))
            Assert.Equal(2, f.Axvgctrl1.ActiveSheet.GroupCount)
        End Using
    End Sub

    <Fact>
    Sub Button7DeletesGroupOrSaysThereIsNone()
        Using f As New Form1
            f.Show()
            Assert.Equal({"没有红色箭头单元组"}, ClickAndRead(f.Button7))
            ClickAndRead(f.Button5)
            ' Button7 removes the group and reports that one group remains. GroupByName then
            ' returns Nothing for that name.
            Assert.Equal({"现在已经删除了红色箭头单元组，现在页面上有1个单元组"}, ClickAndRead(f.Button7))
            Assert.Null(f.Axvgctrl1.ActiveSheet.GroupByName("红色箭头单元组"))
        End Using
    End Sub
End Class
