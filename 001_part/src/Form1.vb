' Hosts three vgctrl40 ActiveX controls. The first is opened with Design and receives new units;
' the other two each run a table file and can act as the element library. On load the second
' control is flagged as the library and its sheets are drawn into the thumbnail list. Two radio
' buttons move the list and the library flag between the second and third controls, and two others
' set the embed parameter on the first control through Execute.
Imports vgctrl40
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    <STAThread()> Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnail list from every sheet of the given library control, one image per
    ''' sheet in ImageList1.ImageSize, so nothing is rescaled.
    ''' </summary>
    Private Sub FillLib(ByVal vgctrl As Axvgctrl40.Axvgctrl)
        ListView1.Clear()
        ImageList1.Images.Clear()
        ' With its handle made, the list copies each bitmap as it is added, so the bitmap can be disposed.
        Dim hList As IntPtr = ImageList1.Handle
        Dim i As Integer
        For i = 0 To vgctrl.SheetCount - 1
            Dim Item As ListViewItem
            Dim ASheet As ISheet
            ASheet = vgctrl.Sheets(i)
            Item = ListView1.Items.Add(ASheet.Name)
            ' Images are cleared above and added one per sheet in loop order, so index i always
            ' matches the bitmap drawn for sheet i.
            Item.ImageIndex = i

            Dim bmp As Bitmap
            bmp = New Bitmap(ImageList1.ImageSize.Width, ImageList1.ImageSize.Height)
            Dim g As Graphics
            g = Graphics.FromImage(bmp)
            Dim hdc As IntPtr
            hdc = g.GetHdc
            ' The sheet paints directly into the bitmap's device context, passed as an Int32. The
            ' context must be released before the Graphics is disposed and the bitmap is used
            ' again.
            ASheet.PaintIn(hdc.ToInt32, ImageList1.ImageSize.Width, ImageList1.ImageSize.Height)
            g.ReleaseHdc(hdc)
            g.Dispose()
            ImageList1.Images.Add(bmp)
            bmp.Dispose()
        Next
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Axvgctrl1.Design("")
        Axvgctrl2.Run("Test1.tbl")
        Axvgctrl3.Run("Test2.tbl")

        ' The second control is flagged as the library here, before its sheets fill the list.
        Axvgctrl2.Library = True
        Axvgctrl1.Execute("SystemParams.GraphDriver=1")
        FillLib(Axvgctrl2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Axvgctrl1.NewUnit("刀闸", 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Axvgctrl1.NewUnit("刀闸", 1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Axvgctrl1.NewUnit("变压器", 1)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim element As IElliment
        ' AddUnit returns the new element, so the selection can be cleared and then set to exactly
        ' that element.
        element = Axvgctrl1.ActiveSheet.AddUnit("变压器", 0, 0, 0, 0)
        Axvgctrl1.ActiveSheet.Selection.Clear()
        Axvgctrl1.ActiveSheet.Selection.Add(element)

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Axvgctrl1.Execute("SystemParams.EllimentEmbed = true")
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Axvgctrl1.Execute("SystemParams.EllimentEmbed = false")
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        FillLib(Axvgctrl3)
        Axvgctrl3.Library = True
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        FillLib(Axvgctrl2)
        Axvgctrl2.Library = True
    End Sub
End Class
