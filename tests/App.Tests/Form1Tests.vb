Imports Colour_picker
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 only through its buttons and checks the grid by reading back pixels of PictureBox1,
''' so every assertion depends on the 192 x 18 slot layout.
''' </summary>
Public Class Form1Tests

    ' Opens Form1 as the program does, presses the named buttons in turn and returns the drawn grid.
    Private Shared Function Drawn(ParamArray buttons As String()) As Bitmap
        Using form As New Form1()
            form.Show()
            Assert.Equal("Visual Studio Named Colours", form.Text)
            For Each name In buttons
                ' Find searches nested controls too, and (0) takes the first match. The clicks run
                ' in order, so a later sort starts from the order an earlier one left.
                CType(form.Controls.Find(name, True)(0), Button).PerformClick()
            Next
            Dim picture = form.Controls.Find("PictureBox1", True)(0)
            Dim bmp As New Bitmap(picture.Width, picture.Height)
            ' The grid is copied into a separate bitmap, so it outlives the form that the Using
            ' block disposes.
            picture.DrawToBitmap(bmp, New Rectangle(0, 0, picture.Width, picture.Height))
            Return bmp
        End Using
    End Function

    ' The pixels of slot i, a 192 x 18 swatch at column (i-1)\35, row (i-1) Mod 35.
    Private Shared Function Swatch(bmp As Bitmap, i As Integer, Optional left As Integer = 0, Optional width As Integer = 192) As List(Of Integer)
        Dim pixels As New List(Of Integer)
        For x = left To left + width - 1
            For y = 0 To 17
                ' Slots run down 35 rows, then across columns. For example, slot 36 gives column
                ' 35\35 = 1 and row 35 Mod 35 = 0, so it starts at x 192, y 0, and slot 8 starts
                ' at x 0, y 126.
                pixels.Add(bmp.GetPixel(((i - 1) \ 35) * 192 + x, ((i - 1) Mod 35) * 18 + y).ToArgb())
            Next
        Next
        Return pixels
    End Function

    ' The fill of each slot, 1 to 140: the commonest pixel of its swatch.
    Private Shared Function Fills(bmp As Bitmap) As Integer()
        ' Name and hex text cover fewer pixels than the background, so the most frequent ARGB
        ' value is taken as the swatch's fill.
        Return Enumerable.Range(1, 140).Select(Function(i) Swatch(bmp, i).GroupBy(Function(p) p).OrderByDescending(Function(g) g.Count()).First().Key).ToArray()
    End Function

    Private Shared Function Grid(ParamArray buttons As String()) As Integer()
        Using bmp = Drawn(buttons)
            Return Fills(bmp)
        End Using
    End Function

    ''' <summary>
    ''' Red, green and blue range from 0 to 255, hue is in degrees and saturation and brightness run
    ''' from 0 to 1. Any other component string falls to brightness.
    ''' </summary>
    Private Shared Function Key(component As String, argb As Integer) As Double
        Dim c = Color.FromArgb(argb)
        Select Case component
            Case "red" : Return c.R
            Case "green" : Return c.G
            Case "blue" : Return c.B
            Case "hue" : Return c.GetHue()
            Case "saturation" : Return c.GetSaturation()
            Case Else : Return c.GetBrightness()
        End Select
    End Function

    <Fact>
    Public Sub Open_ShowsSwatchesInNameOrderWithNameAndHex()
        Using bmp = Drawn()
            Dim opened = Fills(bmp)
            Assert.Equal(Color.AliceBlue.ToArgb(), opened(0))
            ' Index 35 is slot 36, the top of the second column.
            Assert.Equal(Color.DarkTurquoise.ToArgb(), opened(35))
            Assert.Equal(Color.YellowGreen.ToArgb(), opened(139))
            ' Black is slot 8: its name at the left and its hex code at the right are drawn in white.
            Assert.Contains(Color.White.ToArgb(), Swatch(bmp, 8, 0, 60))
            ' Left 132 with width 60 reads x 132 to 191, the right end of the swatch.
            Assert.Contains(Color.White.ToArgb(), Swatch(bmp, 8, 132, 60))
        End Using
    End Sub

    <Theory>
    <InlineData("Button2", "red")>
    <InlineData("Button3", "green")>
    <InlineData("Button4", "blue")>
    <InlineData("Button5", "hue")>
    <InlineData("Button6", "saturation")>
    <InlineData("Button7", "brightness")>
    Public Sub SortButton_OrdersAscendingByItsValue(button As String, component As String)
        ' LINQ OrderBy is stable, so the expected ties stay in name order.
        Dim expected = Grid().OrderBy(Function(p) Key(component, p)).ToArray()
        Assert.Equal(expected, Grid(button))
    End Sub

    <Fact>
    Public Sub SortAlphabetically_RestoresNameOrder()
        Assert.Equal(Grid(), Grid("Button7", "Button1"))
    End Sub

    <Fact>
    Public Sub Sort_TiesKeepTheOrderOfThePreviousSort()
        ' The second stable OrderBy keeps the red order among equal greens.
        Dim expected = Grid().OrderBy(Function(p) Key("red", p)).OrderBy(Function(p) Key("green", p)).ToArray()
        Assert.Equal(expected, Grid("Button2", "Button3"))
    End Sub

    <Fact>
    Public Sub Text_IsWhiteBelowBrightnessPoint55AndBlackAbove()
        Using bmp = Drawn()
            Dim opened = Fills(bmp)
            ' IndexOf is zero-based, and adding 1 gives the slot number that Swatch expects.
            Dim gray = Array.IndexOf(opened, Color.Gray.ToArgb()) + 1
            Dim silver = Array.IndexOf(opened, Color.Silver.ToArgb()) + 1
            ' Gray's brightness is about 0.502 and Silver's about 0.753, on either side of 0.55.
            Assert.Contains(Color.White.ToArgb(), Swatch(bmp, gray))
            Assert.DoesNotContain(Color.Black.ToArgb(), Swatch(bmp, gray))
            Assert.Contains(Color.Black.ToArgb(), Swatch(bmp, silver))
            Assert.DoesNotContain(Color.White.ToArgb(), Swatch(bmp, silver))
        End Using
    End Sub
End Class
