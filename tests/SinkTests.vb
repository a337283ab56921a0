Imports vgctrl40

Public Class SinkTests
    <Fact>
    Sub HandlerHearsUnitAddedByProgram()
        Using f As New 使用图库.Form1
            f.Show()
            Dim heard As IUnit = Nothing
            ' The handler keeps the unit passed to OnAddUnit. Button4's add triggers it, so the
            ' event fires for units added by code and not only for units placed with the mouse.
            AddHandler f.Axvgctrl1.OnAddUnit, Sub(unit) heard = unit
            f.Button4.PerformClick()
            Assert.Equal("变压器1", heard.Name)
        End Using
    End Sub
End Class
