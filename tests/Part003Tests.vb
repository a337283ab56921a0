Imports 读写图形属性

Public Class Part003Tests
    <Fact>
    Sub StartLoadsTextAndSwitch()
        Using f As New Form1
            f.Show()
            ' At startup the text unit's colour reads 65280 and the switch state reads False.
            Assert.Equal({"文字单元的颜色是：65280"}, ClickAndRead(f.Button2))
            Assert.Equal({"刀闸的状态是：False"}, ClickAndRead(f.Button6))
        End Using
    End Sub

    <Fact>
    Sub Button1SetsTextBackColor()
        Using f As New Form1
            f.Show()
            f.Button1.PerformClick()
            ' Button1 sets the text unit's back colour. Button2 then reports the new value, 255.
            Assert.Equal({"文字单元的颜色是：255"}, ClickAndRead(f.Button2))
        End Using
    End Sub

    <Fact>
    Sub Button3SetsText()
        Using f As New Form1
            f.Show()
            f.Button3.PerformClick()
            ' Button3 writes the text unit's content, and Button5 reads it back as 你好.
            Assert.Equal({"文字单元的内容是：你好"}, ClickAndRead(f.Button5))
        End Using
    End Sub

    <Fact>
    Sub Button4FlipsSwitch()
        Using f As New Form1
            f.Show()
            f.Button4.PerformClick()
            Assert.Equal({"刀闸的状态是：True"}, ClickAndRead(f.Button6))
            ' Each Button4 click toggles the switch, so two clicks bring the state back to False.
            f.Button4.PerformClick()
            Assert.Equal({"刀闸的状态是：False"}, ClickAndRead(f.Button6))
        End Using
    End Sub
End Class
