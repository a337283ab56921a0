Imports Axvgctrl40
Imports 使用图库

Public Class Part001Tests
    ''' <summary>
    ''' Looks up the unit by name on the active sheet and reads its Bounds through the Unit type, so
    ''' each placement test can check position and size with one RectangleF comparison.
    ''' </summary>
    Private Shared Function Bounds(ByVal page As Axvgctrl, ByVal name As String) As Drawing.RectangleF
        Return CType(page.ActiveSheet.UnitByName(name), Unit).Bounds
    End Function

    <Fact>
    Sub StartListsFirstLibrary()
        Using f As New Form1
            f.Show()
            ' At startup the list shows exactly these two entries in this order. The image list
            ' holds one image per entry, the design page is empty, and the second control is in
            ' Library mode.
            Assert.Equal({"刀闸", "变压器"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal(2, f.ImageList1.Images.Count)
            Assert.Equal(0, f.Axvgctrl1.ActiveSheet.UnitCount)
            Assert.True(f.Axvgctrl2.Library)
        End Using
    End Sub

    <Fact>
    Sub Button1PlacesSwitchInDraggedBox()
        Using f As New Form1
            f.Show()
            f.Button1.PerformClick()
            ' The press is at (110,90) and the release at (10,20). The expected box (10,20,100,70)
            ' puts the top-left corner at the release point, with width 110-10=100 and height
            ' 90-20=70. So the box covers both corners even when the drag goes up and to the left.
            Drag(f.Axvgctrl1, 110, 90, 10, 20)
            Assert.Equal(New Drawing.RectangleF(10, 20, 100, 70), Bounds(f.Axvgctrl1, "刀闸1"))
        End Using
    End Sub

    <Fact>
    Sub Button2PlacesSwitchWhereReleased()
        Using f As New Form1
            f.Show()
            f.Button2.PerformClick()
            ' Button2 ignores where the press happens. The switch's top-left corner lands at the
            ' release point (200,100), with a fixed 20x40 size, and only one unit is created.
            Drag(f.Axvgctrl1, 5, 5, 200, 100)
            Assert.Equal(New Drawing.RectangleF(200, 100, 20, 40), Bounds(f.Axvgctrl1, "刀闸1"))
            Assert.Equal(1, f.Axvgctrl1.ActiveSheet.UnitCount)
        End Using
    End Sub

    <Fact>
    Sub Button3PlacesTransformerWhereReleased()
        Using f As New Form1
            f.Show()
            f.Button3.PerformClick()
            ' The transformer follows the same release-point rule as Button2, but with its own
            ' fixed 40x60 size.
            Drag(f.Axvgctrl1, 5, 5, 50, 60)
            Assert.Equal(New Drawing.RectangleF(50, 60, 40, 60), Bounds(f.Axvgctrl1, "变压器1"))
        End Using
    End Sub

    <Fact>
    Sub Button4AddsSelectedTransformerAtOrigin()
        Using f As New Form1
            f.Show()
            f.Button4.PerformClick()
            ' After a second click the new unit gets the suffix 2 and sits at the origin. The
            ' selection holds only this newest unit, so each add replaces the previous selection.
            f.Button4.PerformClick()
            Assert.Equal(New Drawing.RectangleF(0, 0, 40, 60), Bounds(f.Axvgctrl1, "变压器2"))
            Dim sheet As Sheet = f.Axvgctrl1.ActiveSheet
            Assert.Equal({"变压器2"}, sheet.Selected.Units.Select(Function(u) u.Name))
        End Using
    End Sub

    <Fact>
    Sub RadioButton2LinksAndRadioButton1Embeds()
        Using f As New Form1
            f.Show()
            ' The linked or embedded choice is read when each unit is added. The transformer is
            ' added while RadioButton2 is set and comes out linked. The switch is added after
            ' RadioButton1 is set and comes out embedded.
            f.RadioButton2.PerformClick()
            f.Button4.PerformClick()
            f.RadioButton1.PerformClick()
            f.Button2.PerformClick()
            Drag(f.Axvgctrl1, 100, 100, 100, 100)
            Dim sheet As Sheet = f.Axvgctrl1.ActiveSheet
            Assert.True(CType(sheet.UnitByName("变压器1"), EllimentUnit).Linked)
            Assert.False(CType(sheet.UnitByName("刀闸1"), EllimentUnit).Linked)
            ' A click on the linked element selects it alone; a click on empty page clears.
            Drag(f.Axvgctrl1, 10, 10, 10, 10)
            ' The point (10,10) lies inside the transformer's box at the origin, which spans (0,0)
            ' to (40,60).
            Assert.Equal({"变压器1"}, sheet.Selected.Units.Select(Function(u) u.Name))
            ' The point (300,300) is outside both the transformer's box and the switch's box,
            ' which spans (100,100) to (120,140).
            Drag(f.Axvgctrl1, 300, 300, 300, 300)
            Assert.Empty(sheet.Selected.Units)
        End Using
    End Sub

    <Fact>
    Sub RadioButton4SwitchesLibrary()
        Using f As New Form1
            f.Show()
            f.RadioButton4.PerformClick()
            ' RadioButton4 loads a library with a third entry.
            Assert.Equal({"刀闸", "变压器", "电容器"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            f.Button4.PerformClick()
            ' In this library the transformer is placed at 60x90 instead of 40x60.
            Assert.Equal(New Drawing.RectangleF(0, 0, 60, 90), Bounds(f.Axvgctrl1, "变压器1"))
            f.RadioButton3.PerformClick()
            ' RadioButton3 brings back the two-entry library, and the second control stays in
            ' Library mode.
            Assert.Equal(2, f.ListView1.Items.Count)
            Assert.True(f.Axvgctrl2.Library)
        End Using
    End Sub
End Class
