Imports System.Reflection

''' <summary>Drives the programs' forms as a user does: clicks, drags, and reads message boxes.</summary>
Module Ui
    ''' <summary>Clicks the button, closes each message box its handler shows and returns their texts.</summary>
    Function ClickAndRead(ByVal button As Button) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If box.GetType.Name = "MessageBoxForm" Then
                                           texts.Add(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                           box.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        Return texts
    End Function

    ''' <summary>Presses the left mouse button at one point of the control and releases it at another.</summary>
    Sub Drag(ByVal page As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(page, "OnMouseDown", x1, y1)
        Mouse(page, "OnMouseUp", x2, y2)
    End Sub

    Private Sub Mouse(ByVal page As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(page, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub
End Module
