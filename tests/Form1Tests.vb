' Drives Form1 as a user would: Show runs Form1_Load, the controls are set and the buttons pressed.
Public Class Form1Tests

    ''' <summary>
    ''' Show raises Load, so the form comes back with Form1_Load already run; each test wraps it in
    ''' Using so the form is disposed afterwards.
    ''' </summary>
    Private Shared Function Shown() As Form1
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    Private Shared Function Radio(f As Form1, n As Integer) As RadioButton
        ' The control is looked up by name inside GroupBox1, so n from 1 to 19 picks RadioButton1
        ' to RadioButton19 and with it one formula.
        Return CType(f.GroupBox1.Controls("RadioButton" & n), RadioButton)
    End Function

    ' The colour in the middle of swatch R, G, B, which sits at x = 15R + 110B, y = 15G.
    Private Shared Function Swatch(pb As PictureBox, r As Integer, g As Integer, b As Integer) As Color
        ' Swatches are 15 pixels square and the blue blocks start every 110 pixels, so adding 7
        ' hits the centre; for example, swatch 1,3,5 is read at x = 15 + 550 + 7 = 572, y = 45 + 7
        ' = 52.
        Return CType(pb.Image, Bitmap).GetPixel(15 * r + 110 * b + 7, 15 * g + 7)
    End Function

    Private Shared Sub AssertRgb(expected As Integer(), actual As Color, what As String)
        ' Only R, G and B are compared, so alpha is ignored, and both triples go into the message.
        Assert.True(expected(0) = actual.R AndAlso expected(1) = actual.G AndAlso expected(2) = actual.B,
                    $"{what}: expected ({expected(0)},{expected(1)},{expected(2)}), got ({actual.R},{actual.G},{actual.B})")
    End Sub

    ' Sets the formula, presses 上段 and returns the colour of one swatch of the upper result.
    Private Shared Function Upper(f As Form1, n As Integer, r As Integer, g As Integer, b As Integer) As Color
        ' The radio is checked before the click, and the swatch is read from PictureBox2 only
        ' after Button1 has run.
        Radio(f, n).Checked = True
        f.Button1.PerformClick()
        Return Swatch(f.PictureBox2, r, g, b)
    End Function

    <Fact>
    Public Sub StartDrawsThePalette()
        Using f = Shown()
            ' 765 is six blue blocks at 110 pixels plus a last block of 105, and 105 is seven rows
            ' of 15.
            Assert.Equal(New Size(765, 105), f.PictureBox1.Image.Size)
            ' Levels 0, 42, 85, 128, 170, 212, 255.
            AssertRgb({255, 0, 0}, Swatch(f.PictureBox1, 6, 0, 0), "red")
            ' Swatch 1,3,5 takes the second, fourth and sixth of the seven levels, one per
            ' channel.
            AssertRgb({42, 128, 212}, Swatch(f.PictureBox1, 1, 3, 5), "1,3,5")
            AssertRgb({255, 255, 255}, Swatch(f.PictureBox1, 6, 6, 6), "white")
        End Using
    End Sub

    <Fact>
    Public Sub UpperNamesAndDrawsEachFormula()
        ' Radio number, formula, swatch R, G, B and its grey value, worked out by hand.
        Dim rows = {
            ({1, "L1", 6, 0, 0, 255}), ({2, "L2", 6, 3, 0, 128}), ({3, "L3", 6, 0, 0, 85}),
            ({4, "S2", 6, 6, 3, 128}), ({5, "S3", 3, 0, 0, 255}), ({6, "S5", 5, 2, 2, 153}),
            ({7, "S1", 6, 3, 0, 221}), ({8, "S6", 5, 2, 2, 109}), ({9, "S4", 4, 2, 2, 102}),
            ({10, "L4", 6, 4, 5, 170}), ({11, "H2", 0, 0, 6, 170}), ({12, "H1", 0, 6, 0, 85}),
            ({13, "L5", 6, 0, 0, 76}), ({14, "S7", 6, 6, 3, 255}), ({15, "L6", 6, 6, 3, 202}),
            ({16, "L7", 6, 6, 3, 191}), ({17, "L8", 6, 0, 0, 147}), ({18, "L9", 6, 6, 3, 202}),
            ({19, "L10", 6, 3, 0, 128})}
        Using f = Shown()
            ' With CheckBox1 cleared the upper result is grey, so each row's grey value is
            ' expected on all three channels.
            f.CheckBox1.Checked = False
            For Each row In rows
                ' Because rows mixes Integers and Strings, each row is an Object array, and its
                ' items are converted to Integer as they are passed to Upper.
                Dim c = Upper(f, row(0), row(2), row(3), row(4))
                Assert.Equal(row(1), f.Label1.Text)
                AssertRgb({row(5), row(5), row(5)}, c, row(1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub LowerDrawsWhatUpperDraws()
        Using f = Shown()
            ' Both the colour and the grey modes are covered, and for each of the 19 formulas the
            ' upper and lower results must match on the label and on all 7 × 7 × 7 = 343 swatches.
            For Each colour In {True, False}
                f.CheckBox1.Checked = colour
                For n = 1 To 19
                    Radio(f, n).Checked = True
                    f.Button1.PerformClick()
                    f.Button2.PerformClick()
                    Assert.Equal(f.Label1.Text, f.Label2.Text)
                    For b = 0 To 6
                        For g = 0 To 6
                            For r = 0 To 6
                                Assert.True(Swatch(f.PictureBox2, r, g, b) = Swatch(f.PictureBox3, r, g, b),
                                            $"{f.Label1.Text} at {r},{g},{b}")
                            Next
                        Next
                    Next
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HueInColourOrGrey()
        Using f = Shown()
            For Each n In {11, 12}
                f.CheckBox1.Checked = True
                ' In colour, formulas 11 and 12 give the same pure primaries, and in grey, green
                ' becomes 85 on every channel.
                AssertRgb({255, 0, 0}, Upper(f, n, 6, 0, 0), n & " red")
                AssertRgb({0, 85, 0}, Upper(f, n, 0, 6, 0), n & " green")
                AssertRgb({0, 0, 170}, Upper(f, n, 0, 0, 6), n & " blue")
                f.CheckBox1.Checked = False
                AssertRgb({85, 85, 85}, Upper(f, n, 0, 6, 0), n & " grey green")
            Next
            ' Pure red in grey: H2 wraps hue 0 to 255, H1 keeps 0.
            AssertRgb({255, 255, 255}, Upper(f, 11, 6, 0, 0), "H2 grey red")
            AssertRgb({0, 0, 0}, Upper(f, 12, 6, 0, 0), "H1 grey red")
        End Using
    End Sub

    <Fact>
    Public Sub RestoreClearsResultsAndRedrawsPalette()
        Using f = Shown()
            ' Pressing Button3 on a fresh form, before any result exists, must still leave
            ' PictureBox2 empty.
            f.Button3.PerformClick()
            Assert.Null(f.PictureBox2.Image)
            f.Button1.PerformClick()
            f.Button2.PerformClick()
            ' The old palette image is kept to prove that Button3 replaces it with a new one that
            ' has the same colours.
            Dim before = f.PictureBox1.Image
            f.Button3.PerformClick()
            Assert.Equal("---", f.Label1.Text)
            Assert.Equal("---", f.Label2.Text)
            Assert.Null(f.PictureBox2.Image)
            Assert.Null(f.PictureBox3.Image)
            Assert.NotSame(before, f.PictureBox1.Image)
            AssertRgb({42, 128, 212}, Swatch(f.PictureBox1, 1, 3, 5), "palette")
        End Using
    End Sub

    ' Confirms a new temporary name in the dialog without opening it: FileOk runs the form's own
    ' handler, and e tells whether the name was refused. Returns the name.
    Private Shared Function Confirm(dialog As SaveFileDialog, extension As String, e As CancelEventArgs) As String
        ' Format "N" gives 32 hex digits with no dashes, so each file name is new to the temp
        ' folder.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
        dialog.FileName = path
        ' OnFileOk is a protected member of FileDialog, reached here through reflection; it raises
        ' FileOk, so the form's handler runs with e as if the user had pressed Save.
        GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dialog, {e})
        Return path
    End Function

    Private Shared Sub SaveAs(dialog As SaveFileDialog, source As PictureBox)
        ' Each entry pairs an extension with the format the written file must have; ".PNG" checks
        ' that upper case is accepted, and Nothing marks ".jpg", for which no file may appear.
        Dim formats = {({".bmp", ImageFormat.Bmp}), ({".gif", ImageFormat.Gif}), ({".jpeg", ImageFormat.Jpeg}),
                       ({".png", ImageFormat.Png}), ({".PNG", ImageFormat.Png}), ({".jpg", Nothing})}
        For Each fmt In formats
            Dim path = Confirm(dialog, fmt(0), New CancelEventArgs())
            If fmt(1) Is Nothing Then
                Assert.False(File.Exists(path), fmt(0))
                Continue For
            End If
            Using img = Image.FromFile(path)
                Assert.Equal(CType(fmt(1), ImageFormat).Guid, img.RawFormat.Guid)
                ' GIF and JPEG are left out of the pixel check, because palette reduction and
                ' lossy compression can change colours.
                If fmt(0) <> ".gif" AndAlso fmt(0) <> ".jpeg" Then
                    ' 15 × 6 + 110 × 3 + 7 = 427 and y = 7 give the centre of swatch 6,0,3 in the
                    ' saved file.
                    Dim saved = CType(img, Bitmap).GetPixel(15 * 6 + 110 * 3 + 7, 7)
                    Assert.Equal(Swatch(source, 6, 0, 3).ToArgb(), saved.ToArgb())
                End If
            End Using
            File.Delete(path)
        Next
    End Sub

    <Fact>
    Public Sub Output1SavesThePalette()
        Using f = Shown()
            SaveAs(f.SaveFileDialog1, f.PictureBox1)
        End Using
    End Sub

    <Fact>
    Public Sub Output2SavesTheUpperResult()
        Using f = Shown()
            ' Before 上段 there is no result: the name is refused and nothing is written.
            Dim refused As New CancelEventArgs()
            ' A new CancelEventArgs starts with Cancel false, so a true value here shows the
            ' handler refused the name.
            Dim path = Confirm(f.SaveFileDialog2, ".png", refused)
            Assert.True(refused.Cancel)
            Assert.False(File.Exists(path))
            ' Choosing formula 11 and pressing Button1 gives PictureBox2 an image, so the later
            ' saves have something to write.
            Radio(f, 11).Checked = True
            f.Button1.PerformClick()
            SaveAs(f.SaveFileDialog2, f.PictureBox2)
        End Using
    End Sub

    <Fact>
    Public Sub ZeroDivisorsGiveZero()
        Using f = Shown()
            ' With s = 0 or s = 6 all three channels are equal, black or white, and formulas 5, 9,
            ' 6, 8 and 14 must then give black.
            For Each n In {5, 9, 6, 8, 14}
                For Each s In {0, 6}
                    AssertRgb({0, 0, 0}, Upper(f, n, s, s, s), $"{f.Label1.Text} at {s},{s},{s}")
                Next
            Next
            ' Swatch 0,6,6 has a zero red channel, and L7 must give black there.
            AssertRgb({0, 0, 0}, Upper(f, 16, 0, 6, 6), "L7 zero channel")
            AssertRgb({0, 0, 0}, Upper(f, 18, 0, 0, 0), "L9 black")
        End Using
    End Sub

    <Fact>
    Public Sub S5AndS6SplitAtLightnessHalf()
        ' Lightness 191.25 and 63.75: S5 divides by 510 - max - min above 127.5, S6 below it.
        Using f = Shown()
            ' Swatches 6,6,3 and 3,3,0 lie on either side of the split; S5 must give white on
            ' both, and S6 must give 85 on both.
            AssertRgb({255, 255, 255}, Upper(f, 6, 6, 6, 3), "S5 light")
            AssertRgb({255, 255, 255}, Upper(f, 6, 3, 3, 0), "S5 dark")
            AssertRgb({85, 85, 85}, Upper(f, 8, 6, 6, 3), "S6 light")
            AssertRgb({85, 85, 85}, Upper(f, 8, 3, 3, 0), "S6 dark")
        End Using
    End Sub

    <Fact>
    Public Sub HueWrapsAndBands()
        Using f = Shown()
            ' H2: negative hues add 255, as hue 0 does (pure red, HueInColourOrGrey).
            AssertRgb({234, 0, 0}, Upper(f, 11, 6, 0, 3), "H2 negative hue")
            ' H1 bands: red below 42.5, green to 127.5, blue below 212.5, red past it.
            AssertRgb({21, 0, 0}, Upper(f, 12, 6, 3, 0), "H1 low red")
            ' H1 maps each band to a single channel, so the swatch's other two channels stay zero.
            AssertRgb({0, 64, 0}, Upper(f, 12, 3, 6, 0), "H1 green")
            AssertRgb({0, 0, 149}, Upper(f, 12, 0, 3, 6), "H1 blue")
            ' Swatch 6,0,3 gives a negative hue; once wrapped it lies past 212.5 and falls back
            ' into the red band, with the same 234 that H2 gives.
            AssertRgb({234, 0, 0}, Upper(f, 12, 6, 0, 3), "H1 high red")
        End Using
    End Sub
End Class
