Imports Segment_Counter

''' <summary>
''' Checks Counter_Display through its private Segment fields and through the pixels it draws,
''' compared against digits drawn alone by Segment.Affiche.
''' </summary>
Public Class CounterDisplayTests

    ''' <summary>The digits S1 (thousands) to S4 (units) hold, as text.</summary>
    Private Shared Function Digits(ByVal Counter As Counter_Display) As String
        ' Reflection reads the Segment fields S1 to S4 and joins their chiffre values, so a preset
        ' of 42 reads "0042".
        Return String.Concat({"S1", "S2", "S3", "S4"}.Select(Function(s) Member(Of Segment)(Counter, s).chiffre))
    End Function

    ''' <summary>A digit drawn by Segment.Affiche on a Size bitmap.</summary>
    Private Shared Function Drawn(ByVal Digit As Integer, ByVal Size As Size) As Bitmap
        Dim Imagen As New Bitmap(Size.Width, Size.Height)
        Using G As Graphics = Graphics.FromImage(Imagen)
            ' Affiche is called with the clip set to the whole bitmap; the comparisons below
            ' assume the digit fills an area of that Size.
            G.SetClip(New Rectangle(Point.Empty, Size))
            Call New Segment(Digit).Affiche(G)
        End Using
        Return Imagen
    End Function

    <Fact>
    Public Sub UpAndDownKeepTo0And9999()
        Using Counter As New Counter_Display
            Counter.Counter_Preset(9998)
            ' From 9998 the first Up gives 9999 and the second leaves it there: the count does not
            ' wrap to 0000.
            Counter.Counter_Up()
            Counter.Counter_Up()
            Assert.Equal("9999", Digits(Counter))
            Counter.Counter_Down()
            Assert.Equal("9998", Digits(Counter))
            Counter.Counter_Reset()
            ' Down from 0000 stays at 0000, so the count is kept within 0 to 9999 at both ends.
            Counter.Counter_Down()
            Assert.Equal("0000", Digits(Counter))
            Counter.Counter_Up()
            Assert.Equal("0001", Digits(Counter))
        End Using
    End Sub

    <Fact>
    Public Sub PresetShowsItsValueAndResetZeroes()
        Using Counter As New Counter_Display
            Counter.Counter_Preset(42)
            Assert.Equal("0042", Digits(Counter))
            Counter.Counter_Reset()
            Assert.Equal("0000", Digits(Counter))
        End Using
    End Sub

    <Fact>
    Public Sub DigitsStandInOrderFromLeftToRight()
        Using Form As New Form, Counter As New Counter_Display
            Form.Controls.Add(Counter)
            Form.Show()
            Counter.Counter_Preset(1234)
            ' Lets the form paint the preset before the screen is copied.
            Application.DoEvents()
            Dim Pantalla As New Bitmap(Counter.Width, Counter.Height)
            Using G As Graphics = Graphics.FromImage(Pantalla)
                ' Copies the counter's area from the screen, so the test checks what is shown and
                ' not only the field values.
                G.CopyFromScreen(Counter.PointToScreen(Point.Empty), Point.Empty, Counter.Size)
            End Using
            ' Each picture box on screen, from left to right, is read as the digit Affiche draws closest to it.
            Dim Leidos As String = ""
            ' The picture boxes sit inside the counter's first child control; sorting by Left
            ' reads them from left to right.
            For Each Caja As PictureBox In Counter.Controls(0).Controls.OfType(Of PictureBox)().OrderBy(Function(p) p.Left)
                ' Screen coordinates bridge the box's client area to the counter's, which is the
                ' origin of Pantalla.
                Dim Zona As Rectangle = Counter.RectangleToClient(Caja.RectangleToScreen(Caja.ClientRectangle))
                ' For each digit 0 to 9, counts the pixels that differ between a freshly drawn
                ' digit of the box's size and the capture; OrderBy is stable, so a tie goes to the
                ' lower digit.
                Leidos &= Enumerable.Range(0, 10).OrderBy(
                    Function(d)
                        Dim Modelo As Bitmap = Drawn(d, Zona.Size)
                        Return Enumerable.Range(0, Zona.Width * Zona.Height).Count(
                            Function(k) Modelo.GetPixel(k Mod Zona.Width, k \ Zona.Width) <> Pantalla.GetPixel(Zona.X + k Mod Zona.Width, Zona.Y + k \ Zona.Width))
                    End Function).First()
            Next
            Assert.Equal("1234", Leidos)
        End Using
    End Sub

    <Fact>
    Public Sub AfficheLightsTheSegmentsOfItsDigitAndNoOthers()
        ' The middle of segments 0 (top) to 6 (middle) on a 100 by 180 digit, ten pixels a unit.
        Dim Centros() As Point = {New Point(50, 10), New Point(90, 50), New Point(90, 130), New Point(50, 170),
                                  New Point(10, 130), New Point(10, 50), New Point(50, 90)}
        Dim Uno As Bitmap = Drawn(1, New Size(100, 180))
        Dim Ocho As Bitmap = Drawn(8, New Size(100, 180))
        ' A segment counts as lit when its centre pixel is Yellow: 1 lights only segments 1 and 2,
        ' on the right, and 8 lights all seven.
        Assert.Equal("0110000", String.Concat(Centros.Select(Function(c) If(Uno.GetPixel(c.X, c.Y).ToArgb() = Color.Yellow.ToArgb(), "1", "0"))))
        Assert.Equal("1111111", String.Concat(Centros.Select(Function(c) If(Ocho.GetPixel(c.X, c.Y).ToArgb() = Color.Yellow.ToArgb(), "1", "0"))))
    End Sub
End Class
