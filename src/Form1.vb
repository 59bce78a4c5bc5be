''' <summary>
''' Draws a 7×7×7 grid of sample RGB colours into PictureBox1 when the form loads. On Button1 or
''' Button2 it redraws the same grid into PictureBox2 or PictureBox3, replacing each cell with a
''' single value from whichever of nineteen radio-button formulas is checked. Most formulas give a
''' gray cell, but the two hue modes can leave cells coloured red, green or blue when CheckBox1 is
''' checked. All three pictures share one layout: a channel index n from 0 to 6 stands for the level
''' 255*n/6, and each cell is 15 pixels square at x = 15*R + 110*B, y = 15*G. Label1 and Label2 name
''' the mode behind each result, Button3 clears both results and redraws the input, and Button4 and
''' Button5 open save dialogs whose FileOk handlers write PictureBox1 or PictureBox2. Each drawing
''' handler disposes the picture box's previous image before assigning its new bitmap.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Runs at startup and again from Button3. It paints all 343 index combinations into a new
    ''' bitmap the size of PictureBox1; the grid spans 765 by 105 pixels, and any part outside the
    ''' bitmap is clipped.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        '入力パレット作成
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height) 'Imageオブジェクト
        ' The Graphics object only draws into bmp and is disposed right after the loops, before
        ' the bitmap goes to the picture box.
        Dim g1 As Graphics = Graphics.FromImage(bmp) 'Graphicsオブジェクト
        ' B is the outer loop and selects one of seven side-by-side blocks; inside a block, R
        ' steps right and G steps down.
        For B As Integer = 0 To 6
            For G As Integer = 0 To 6
                For R As Integer = 0 To 6
                    ' 255 * R / 6 is a Double, and the implicit conversion to Integer for
                    ' Color.FromArgb rounds half to even, so the shown levels are 0, 42, 85, 128,
                    ' 170, 212 and 255 (42.5 becomes 42, 127.5 becomes 128 and 212.5 becomes 212).
                    Using br As New SolidBrush(Color.FromArgb(255, 255 * R / 6, 255 * G / 6, 255 * B / 6))
                        ' 90 * R / 6 is exactly 15 * R, so cells inside a block touch, while the
                        ' 110 * B step leaves a 5-pixel gap after each 105-pixel block; for
                        ' example R=2, G=4, B=3 lands at x = 30 + 330 = 360, y = 60.
                        g1.FillRectangle(br, New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    End Using
                Next
            Next
        Next
        g1.Dispose()
        ' On Button3 the palette drawn before is freed as this one replaces it.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp
    End Sub
    ''' <summary>
    ''' Fills PictureBox2 with one value per cell from the checked formula. The radio chain is
    ''' tested inside the loops, and every formula works on the unrounded Double levels, not on the
    ''' rounded colours the input palette shows. Each cell lands at the same spot as its input cell.
    ''' If no radio button is checked, no cell is drawn, the picture becomes a blank new bitmap and
    ''' Label1 keeps its text.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '出力パレットの作成 
        Dim bmp2 As New Bitmap(PictureBox2.Width, PictureBox2.Height) 'Imageオブジェクト
        Dim g2 As Graphics = Graphics.FromImage(bmp2) 'Graphicsオブジェクト
        ' gray is an Integer, so each formula's Double result is rounded half to even when it is
        ' stored; Color.FromArgb then needs it to lie between 0 and 255.
        Dim gray As Integer
        For B As Integer = 0 To 6
            For G As Integer = 0 To 6
                For R As Integer = 0 To 6
                    ' The first checked button in this chain decides the mode, and the label chain
                    ' after the loops uses the same order. L1 takes the largest level: R=6, G=3,
                    ' B=0 gives 255, and R=1, G=0, B=0 gives 42.5, stored as 42.
                    If RadioButton1.Checked = True Then
                        '明度L1
                        gray = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton2.Checked = True Then
                        '明度L2
                        gray = (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2
                        ' L2 averages the largest and smallest levels: R=6, G=3, B=0 gives (255 +
                        ' 0) / 2 = 127.5, stored as 128.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton3.Checked = True Then
                        '輝度・明度L3
                        gray = (255 * R / 6 + 255 * G / 6 + 255 * B / 6) / 3
                        ' L3 is the mean of all three levels; R=6, G=6, B=0 gives 510 / 3 = 170,
                        ' where L2 gives only 128.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton4.Checked = True Then
                        '彩度S2
                        gray = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        ' S2 is the largest minus the smallest level, so every cell with R=G=B is
                        ' 0, and any cell with one index at 6 and another at 0 is 255.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton5.Checked = True Then
                        '彩度S3
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' The largest level is 0 only for the black cell, where the division
                            ' by it below would be 0/0.
                            gray = 0
                        Else
                            ' For R=4, G=2, B=2 this gives 255 * (170 - 85) / 170 = 127.5, stored
                            ' as 128; any nonblack gray cell gives 0.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        End If
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton6.Checked = True Then
                        '彩度S5
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' max + min is 0 only for black, which would be the divisor in the
                            ' first formula below.
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            ' min reaches 255 only when all indices are 6, where 510 - max - min,
                            ' the divisor in the second formula, would be 0.
                            gray = 0
                        ElseIf (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2 <= 127.5 Then
                            ' S5 picks its divisor by the mean of max and min, with 127.5 itself
                            ' going here: R=6, G=0, B=0 has mean 127.5 and gives 255 * 255 / 255 =
                            ' 255.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        Else
                            ' Above 127.5: R=6, G=6, B=3 has max 255 and min 127.5, giving 255 *
                            ' 127.5 / (510 - 382.5) = 255.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (510 - Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        End If
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton7.Checked = True Then
                        '彩度S1
                        gray = Math.Sqrt((((255 * R / 6 - 255 * G / 6) ^ 2 + (255 * G / 6 - 255 * B / 6) ^ 2 + (255 * B / 6 - 255 * R / 6) ^ 2) / 2))
                        ' S1 is the square root of half the sum of squared pairwise differences.
                        ' R=6, G=0, B=0 gives exactly 255, and R=6, G=3, B=0 gives the square root
                        ' of 97537.5 / 2, about 220.8, stored as 221.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton8.Checked = True Then
                        '彩度S6
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' S6 uses the same black and white guards as S5, for the same two
                            ' divisors.
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            gray = 0
                        ElseIf (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2 >= 127.5 Then
                            ' S6 swaps S5's divisor choice: a mean of 127.5 or more divides by max
                            ' + min, so R=6, G=6, B=3 gives 255 * 127.5 / 382.5 = 85, where S5
                            ' gives 255.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        Else
                            ' Below 127.5: R=2, G=0, B=0 gives 255 * 85 / (510 - 85) = 51.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (510 - Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        End If
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton9.Checked = True Then
                        '彩度S4
                        Dim sum, max, min, gray1, gray2 As Integer
                        ' sum, max and min are Integers, so each one is rounded before the
                        ' formulas use it: R=1, G=0, B=0 stores sum 42 and max 42 from 42.5.
                        sum = 255 * R / 6 + 255 * G / 6 + 255 * B / 6
                        max = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        min = Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        ' sum is 0 only for black, which is gray2's divisor, and 765 only when all
                        ' indices are 6, which makes gray1's divisor 765 - sum equal 0.
                        If sum = 0 Then
                            gray = 0
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        ElseIf sum = 765 Then
                            gray = 0
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        Else
                            ' In VB, / on two Integers divides as Double, so nothing is truncated
                            ' before the final rounding. R=6, G=0, B=0 (sum 255, max 255, min 0)
                            ' gives gray1 = 510 / 510 * 255 = 255 and gray2 = 255 / 255 * 255 =
                            ' 255.
                            gray1 = (3 * max - sum) / (765 - sum) * 255
                            gray2 = (sum - 3 * min) / sum * 255
                            ' S4 keeps the larger of the two measures: R=4, G=2, B=2 (sum 340, max
                            ' 170, min 85) gives gray1 = 170 / 425 * 255 = 102 and gray2 = 85 /
                            ' 340 * 255 = 63.75, so the cell gets 102.
                            gray = Math.Max(gray1, gray2)
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton10.Checked = True Then
                        '明度L4
                        gray = Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        ' L4 is the smallest level, so a cell is nonzero only when all three
                        ' indices are above 0.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton11.Checked = True Then
                        '色相H2
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' Cells with max equal to min, which are the seven R=G=B cells, are
                            ' painted white; the hue formulas below divide by max - min.
                            gray = 255
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        ElseIf Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 * R / 6 Then
                            ' This is the red-maximum case; a tie for largest between R and
                            ' another channel lands here first. (G - B) / (max - min) lies between
                            ' -1 and 1, so gray lies between -42.5 and 42.5.
                            gray = 255 * ((255 * G / 6 - 255 * B / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 / 360)
                            ' Zero or negative values are wrapped by adding 255: R=6, G=0, B=3
                            ' gives -21.25, stored as -21, then 234. R=6, G=0, B=0 gives exactly
                            ' 0, which becomes 255, so pure red is drawn at full strength.
                            If gray > 0 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        ElseIf Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 * G / 6 Then
                            ' In the green-maximum case R is below the maximum, so the angle lies
                            ' above 60 and up to 180 degrees, and gray runs from just over 42.5 to
                            ' 127.5; for example R=0, G=6, B=0 gives 120 degrees, which is 85.
                            gray = 255 * (((255 * B / 6 - 255 * R / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 + 120) / 360)
                            If gray > 0 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        Else
                            ' In the blue-maximum case the angle spans 180 to 300 degrees, so gray
                            ' runs from 127.5 to 212.5: R=0, G=0, B=6 gives 240 degrees, which is
                            ' 170, and R=3, G=0, B=6 gives 270 degrees, which is 191.25, stored as
                            ' 191.
                            gray = 255 * (((255 * R / 6 - 255 * G / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 + 240) / 360)
                            If gray < 0 Then
                                gray = gray + 255
                            End If
                            If gray > 0 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        End If
                        ' With CheckBox1 unchecked, the coloured cell just drawn is painted over
                        ' in gray with the same value, so the red, green or blue cells stay
                        ' visible only when it is checked.
                        If CheckBox1.Checked = False Then
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton12.Checked = True Then
                        '色相H1
                        If R = G And G = B Then
                            ' H1 compares the loop indices directly; equal indices mean a gray
                            ' cell, which is drawn white, and this also keeps Atan2 from getting
                            ' 0, 0.
                            gray = 255
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        Else
                            Dim rad As Double
                            ' Atan2 works on the raw indices 0..6; scaling both arguments by 255/6
                            ' would not change the angle. R=6, G=0, B=0 gives 0, R=0, G=6, B=0
                            ' gives 2π/3, and R=0, G=0, B=6 gives -2π/3.
                            rad = Math.Atan2(Math.Sqrt(3) * (G - B), (2 * R - G - B))
                            ' The angle becomes a fraction of a full turn times 255, and negative
                            ' angles are shifted up by 255, so gray stays between 0 and 255: -2π/3
                            ' gives -85 + 255 = 170, and R=0, G=3, B=3 gives π, which is 127.5,
                            ' stored as 128.
                            If rad >= 0 Then
                                gray = 255 * rad / (2 * Math.PI)
                            Else
                                gray = 255 * rad / (2 * Math.PI) + 255
                            End If
                            ' An exact 0, meaning G=B below R, is drawn as full red instead of
                            ' using gray. The other bands pick a channel by value: below 42.5 red,
                            ' 42.5 to 127.5 green, up to 212.5 blue, and the rest red. Because
                            ' gray is an Integer, 128 falls in the blue band.
                            If gray = 0 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 0, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray > 0 And gray < 42.5 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray >= 42.5 And gray <= 127.5 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray > 127.5 And gray < 212.5 Then
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                                 New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        End If
                        ' This is the same gray overdraw as in H2, so an exact-0 cell that was
                        ' full red becomes black when CheckBox1 is unchecked.
                        If CheckBox1.Checked = False Then
                            g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton13.Checked = True Then
                        '明度L5
                        gray = (30 * (255 * R / 6) + 59 * (255 * G / 6) + 11 * (255 * B / 6)) / 100
                        ' L5 weights the channels 30, 59 and 11 out of 100: R=6 alone gives 76.5,
                        ' stored as 76; G=6 alone gives 150.45, stored as 150; B=6 alone gives
                        ' 28.05, stored as 28.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton14.Checked = True Then
                        '彩度S7
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' Black and white are caught here because they are the only cells
                            ' where the divisor below reaches 0.
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            gray = 0
                        Else
                            ' The divisor 255 - |max + min - 255| is 255 for cells whose max + min
                            ' equals 255 and shrinks toward both ends. R=4, G=2, B=2 gives 255 *
                            ' 85 / 255 = 85, while R=2, G=0, B=0 gives 255 * 85 / 85 = 255.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (255 - Math.Abs(Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) - 255))
                        End If
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton15.Checked = True Then
                        '明度L6
                        gray = (255 * R / 6 * (255 * G / 6) * (255 * B / 6)) ^ (1 / 3)
                        ' L6 is the cube root of the product of the levels, so any zero channel
                        ' gives 0; R=6, G=3, B=6 gives 255 times the cube root of 0.5, about
                        ' 202.4, stored as 202.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton16.Checked = True Then
                        '明度L7
                        If R = 0 Or G = 0 Or B = 0 Then
                            ' Any zero index would put 1/0 into the harmonic mean below, so those
                            ' cells are set to 0 directly.
                            gray = 0
                        Else
                            gray = 3 / (1 / (255 * R / 6) + 1 / (255 * G / 6) + 1 / (255 * B / 6))
                        End If
                        ' L7, the harmonic mean, for R=6, G=3, B=6 gives 3 / (4 / 255) = 191.25,
                        ' stored as 191.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton17.Checked = True Then
                        '明度L8
                        gray = Math.Sqrt(((255 * R / 6) ^ 2 + (255 * G / 6) ^ 2 + (255 * B / 6) ^ 2) / 3)
                        ' L8 is the root mean square of the levels: R=6 alone gives the square
                        ' root of 255² / 3, about 147.2, stored as 147.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton18.Checked = True Then
                        '明度L9
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' Only the black cell is guarded. If one channel is 0 and another is
                            ' not, Math.Log gives negative infinity and Math.Exp of that is 0, so
                            ' those cells come out black, the same as L6.
                            gray = 0
                        Else
                            gray = Math.Exp((Math.Log(255 * R / 6) + Math.Log(255 * G / 6) + Math.Log(255 * B / 6)) / 3)
                        End If
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton19.Checked = True Then
                        '明度L10
                        gray = Math.Max(Math.Max(Math.Min(255 * R / 6, 255 * G / 6), Math.Min(255 * G / 6, 255 * B / 6)), Math.Min(255 * B / 6, 255 * R / 6))
                        ' L10 is the larger of the three pairwise minima, which is the middle
                        ' level: R=6, G=3, B=0 gives 127.5, stored as 128.
                        g2.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    End If
                Next
            Next
        Next
        ' Drawing is finished, so the Graphics object is released before the bitmap is shown.
        g2.Dispose()
        ' The previous result is disposed before being replaced; Button3 relies on the same IsNot
        ' Nothing check.
        If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
        PictureBox2.Image = bmp2
        ' This chain uses the same order as the one inside the loops, so Label1 names the mode
        ' that drew the picture; with no button checked the label keeps its text.
        If RadioButton1.Checked = True Then
            Label1.Text = "L1"
        ElseIf RadioButton2.Checked = True Then
            Label1.Text = "L2"
        ElseIf RadioButton3.Checked = True Then
            Label1.Text = "L3"
        ElseIf RadioButton4.Checked = True Then
            Label1.Text = "S2"
        ElseIf RadioButton5.Checked = True Then
            Label1.Text = "S3"
        ElseIf RadioButton6.Checked = True Then
            Label1.Text = "S5"
        ElseIf RadioButton7.Checked = True Then
            Label1.Text = "S1"
        ElseIf RadioButton8.Checked = True Then
            Label1.Text = "S6"
        ElseIf RadioButton9.Checked = True Then
            Label1.Text = "S4"
        ElseIf RadioButton10.Checked = True Then
            Label1.Text = "L4"
        ElseIf RadioButton11.Checked = True Then
            Label1.Text = "H2"
        ElseIf RadioButton12.Checked = True Then
            Label1.Text = "H1"
        ElseIf RadioButton13.Checked = True Then
            Label1.Text = "L5"
        ElseIf RadioButton14.Checked = True Then
            Label1.Text = "S7"
        ElseIf RadioButton15.Checked = True Then
            Label1.Text = "L6"
        ElseIf RadioButton16.Checked = True Then
            Label1.Text = "L7"
        ElseIf RadioButton17.Checked = True Then
            Label1.Text = "L8"
        ElseIf RadioButton18.Checked = True Then
            Label1.Text = "L9"
        ElseIf RadioButton19.Checked = True Then
            Label1.Text = "L10"
        End If
    End Sub
    ''' <summary>
    ''' Does the same job as Button1 but draws into PictureBox3 and writes Label2, so two modes can
    ''' be shown side by side. Every formula matches Button1's except S4, which is written in an
    ''' algebraically equal form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '出力パレットの作成 
        Dim bmp3 As New Bitmap(PictureBox3.Width, PictureBox3.Height) 'Imageオブジェクト
        Dim g3 As Graphics = Graphics.FromImage(bmp3) 'Graphicsオブジェクト
        Dim gray As Integer
        For B As Integer = 0 To 6
            For G As Integer = 0 To 6
                For R As Integer = 0 To 6
                    ' A second sample cell, R=2, G=5, B=1 (levels 42.5, 212.5 and 85 scaled from
                    ' indices 1, 5 and 2 as 85, 212.5, 42.5), is used in the examples here: under
                    ' L1 it gives 212.5, stored as 212.
                    If RadioButton1.Checked = True Then
                        '明度L1
                        gray = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton2.Checked = True Then
                        '明度L2
                        gray = (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2
                        ' For R=2, G=5, B=1, L2 gives (212.5 + 42.5) / 2 = 127.5, stored as 128.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton3.Checked = True Then
                        '輝度・明度L3
                        gray = (255 * R / 6 + 255 * G / 6 + 255 * B / 6) / 3
                        ' For R=2, G=5, B=1, L3 gives (85 + 212.5 + 42.5) / 3, about 113.3, stored
                        ' as 113.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton4.Checked = True Then
                        '彩度S2
                        gray = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        ' For R=2, G=5, B=1, S2 gives 212.5 - 42.5 = 170.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton5.Checked = True Then
                        '彩度S3
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            gray = 0
                        Else
                            ' For R=2, G=5, B=1, S3 gives 255 * 170 / 212.5 = 204.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton6.Checked = True Then
                        '彩度S5
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            gray = 0
                        ElseIf (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2 <= 127.5 Then
                            ' For R=2, G=5, B=1 the mean of max and min is exactly 127.5, so this
                            ' branch gives 255 * 170 / 255 = 170.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        Else
                            ' For R=6, G=4, B=4 (max 255, min 170) this branch gives 255 * 85 /
                            ' (510 - 425) = 255.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (510 - Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton7.Checked = True Then
                        '彩度S1
                        gray = Math.Sqrt((((255 * R / 6 - 255 * G / 6) ^ 2 + (255 * G / 6 - 255 * B / 6) ^ 2 + (255 * B / 6 - 255 * R / 6) ^ 2) / 2))
                        ' For R=2, G=5, B=1 the squared differences sum to 46962.5; half of that
                        ' has a square root of about 153.2, stored as 153.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton8.Checked = True Then
                        '彩度S6
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            gray = 0
                        ElseIf (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / 2 >= 127.5 Then
                            ' At a mean of exactly 127.5, as for R=2, G=5, B=1, S6 also gives 170,
                            ' so S5 and S6 agree there. R=6, G=4, B=4 gives 255 * 85 / 425 = 51.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        Else
                            ' For R=0, G=2, B=0 (max 85, min 0) this gives 255 * 85 / 425 = 51.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (510 - Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6))
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton9.Checked = True Then
                        '彩度S4
                        Dim sum, max, min, gray1, gray2 As Integer
                        ' As in Button1, sum, max and min are rounded to Integers before use.
                        sum = 255 * R / 6 + 255 * G / 6 + 255 * B / 6
                        max = Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        min = Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        If sum = 0 Then
                            gray = 0
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        ElseIf sum = 765 Then
                            gray = 0
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        Else
                            ' 1 - 3 * (255 - max) / (765 - sum) equals (3 * max - sum) / (765 -
                            ' sum), so gray1 matches Button1's. R=4, G=2, B=2 gives 255 * (1 - 255
                            ' / 425) = 102.
                            gray1 = 255 * (1 - 3 * (255 - max) / (765 - sum))
                            ' This equals Button1's (sum - 3 * min) / sum form: R=4, G=2, B=2
                            ' gives 255 * (1 - 255 / 340) = 63.75, stored as 64.
                            gray2 = 255 * (1 - 3 * min / sum)
                            ' The larger value, 102 in that example, is the one drawn.
                            gray = Math.Max(gray1, gray2)
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton10.Checked = True Then
                        '明度L4
                        gray = Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)
                        ' For R=2, G=5, B=1, L4 gives 42.5, stored as 42.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton11.Checked = True Then
                        '色相H2
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            ' Gray cells have no hue and are painted white, which keeps the
                            ' divisions by max - min below from reaching 0.
                            gray = 255
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        ElseIf Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 * R / 6 Then
                            ' For R=6, G=3, B=0 this gives 255 * (0.5 * 60 / 360) = 21.25, stored
                            ' as 21, drawn as red 21.
                            gray = 255 * ((255 * G / 6 - 255 * B / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 / 360)
                            If gray > 0 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        ElseIf Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 * G / 6 Then
                            ' For R=2, G=5, B=1 this gives (-42.5 / 170) * 60 + 120 = 105 degrees,
                            ' which is 74.375, stored as 74, drawn in green.
                            gray = 255 * (((255 * B / 6 - 255 * R / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 + 120) / 360)
                            If gray > 0 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        Else
                            ' For R=0, G=3, B=6 this gives -30 + 240 = 210 degrees, which is
                            ' 148.75, stored as 149, drawn in blue.
                            gray = 255 * (((255 * R / 6 - 255 * G / 6) / (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) * 60 + 240) / 360)
                            If gray < 0 Then
                                gray = gray + 255
                            End If
                            If gray > 0 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                gray = gray + 255
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        End If
                        ' Unless CheckBox1 is checked, the coloured cell is again covered with its
                        ' gray equivalent.
                        If CheckBox1.Checked = False Then
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton12.Checked = True Then
                        '色相H1
                        If R = G And G = B Then
                            ' Equal indices mean a gray cell, which is drawn white as in Button1's
                            ' H1.
                            gray = 255
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        Else
                            Dim rad As Double
                            ' For R=2, G=5, B=1 this is Atan2(4√3, -2), about 1.852 radians, so
                            ' gray comes to about 75.2, stored as 75.
                            rad = Math.Atan2(Math.Sqrt(3) * (G - B), (2 * R - G - B))
                            If rad >= 0 Then
                                gray = 255 * rad / (2 * Math.PI)
                            Else
                                gray = 255 * rad / (2 * Math.PI) + 255
                            End If
                            ' The same bands as in Button1 apply, so 75 is drawn as (0, 75, 0).
                            If gray = 0 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 0, 0)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray > 0 And gray < 42.5 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray >= 42.5 And gray <= 127.5 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, gray, 0)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            ElseIf gray > 127.5 And gray < 212.5 Then
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, 0, 0, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            Else
                                g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, 0, 0)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                            End If
                        End If
                        ' This is the same overdraw rule that CheckBox1 controls for H2.
                        If CheckBox1.Checked = False Then
                            g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                             New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                        End If
                    ElseIf RadioButton13.Checked = True Then
                        '明度L5
                        gray = (30 * (255 * R / 6) + 59 * (255 * G / 6) + 11 * (255 * B / 6)) / 100
                        ' For R=2, G=5, B=1, L5 gives (2550 + 12537.5 + 467.5) / 100 = 155.55,
                        ' stored as 156.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton14.Checked = True Then
                        '彩度S7
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            gray = 0
                        ElseIf Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) = 255 Then
                            gray = 0
                        Else
                            ' For R=2, G=5, B=1, max + min is 255, so the divisor is 255 and the
                            ' result is 170.
                            gray = 255 * (Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) - Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6)) / (255 - Math.Abs(Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) + Math.Min(Math.Min(255 * R / 6, 255 * G / 6), 255 * B / 6) - 255))
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton15.Checked = True Then
                        '明度L6
                        gray = (255 * R / 6 * (255 * G / 6) * (255 * B / 6)) ^ (1 / 3)
                        ' For R=2, G=5, B=1 the cube root of 85 * 212.5 * 42.5 is about 91.6,
                        ' stored as 92.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton16.Checked = True Then
                        '明度L7
                        If R = 0 Or G = 0 Or B = 0 Then
                            gray = 0
                        Else
                            ' For R=2, G=5, B=1 the reciprocals 1/85, 1/212.5 and 1/42.5 sum to
                            ' 0.04, so L7 gives 3 / 0.04 = 75.
                            gray = 3 / (1 / (255 * R / 6) + 1 / (255 * G / 6) + 1 / (255 * B / 6))
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton17.Checked = True Then
                        '明度L8
                        gray = Math.Sqrt(((255 * R / 6) ^ 2 + (255 * G / 6) ^ 2 + (255 * B / 6) ^ 2) / 3)
                        ' For R=2, G=5, B=1, L8 gives the square root of 54187.5 / 3, about 134.4,
                        ' stored as 134.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton18.Checked = True Then
                        '明度L9
                        If Math.Max(Math.Max(255 * R / 6, 255 * G / 6), 255 * B / 6) = 0 Then
                            gray = 0
                        Else
                            ' This is the geometric mean computed through logarithms, so it gives
                            ' the same 92 as L6 for R=2, G=5, B=1.
                            gray = Math.Exp((Math.Log(255 * R / 6) + Math.Log(255 * G / 6) + Math.Log(255 * B / 6)) / 3)
                        End If
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    ElseIf RadioButton19.Checked = True Then
                        '明度L10
                        gray = Math.Max(Math.Max(Math.Min(255 * R / 6, 255 * G / 6), Math.Min(255 * G / 6, 255 * B / 6)), Math.Min(255 * B / 6, 255 * R / 6))
                        ' For R=2, G=5, B=1 the pairwise minima are 85, 42.5 and 42.5, so L10
                        ' gives 85, the middle level.
                        g3.FillRectangle(New SolidBrush(Color.FromArgb(255, gray, gray, gray)),
                                         New Rectangle(90 * R / 6 + 110 * B, 90 * G / 6, 15, 15))
                    End If
                Next
            Next
        Next
        ' The Graphics object is released before the bitmap is assigned to PictureBox3.
        g3.Dispose()
        ' The result shown before is disposed before being replaced.
        If PictureBox3.Image IsNot Nothing Then PictureBox3.Image.Dispose()
        PictureBox3.Image = bmp3
        ' This chain is in the same order as the one inside the loops, so Label2 names the mode
        ' behind PictureBox3.
        If RadioButton1.Checked = True Then
            Label2.Text = "L1"
        ElseIf RadioButton2.Checked = True Then
            Label2.Text = "L2"
        ElseIf RadioButton3.Checked = True Then
            Label2.Text = "L3"
        ElseIf RadioButton4.Checked = True Then
            Label2.Text = "S2"
        ElseIf RadioButton5.Checked = True Then
            Label2.Text = "S3"
        ElseIf RadioButton6.Checked = True Then
            Label2.Text = "S5"
        ElseIf RadioButton7.Checked = True Then
            Label2.Text = "S1"
        ElseIf RadioButton8.Checked = True Then
            Label2.Text = "S6"
        ElseIf RadioButton9.Checked = True Then
            Label2.Text = "S4"
        ElseIf RadioButton10.Checked = True Then
            Label2.Text = "L4"
        ElseIf RadioButton11.Checked = True Then
            Label2.Text = "H2"
        ElseIf RadioButton12.Checked = True Then
            Label2.Text = "H1"
        ElseIf RadioButton13.Checked = True Then
            Label2.Text = "L5"
        ElseIf RadioButton14.Checked = True Then
            Label2.Text = "S7"
        ElseIf RadioButton15.Checked = True Then
            Label2.Text = "L6"
        ElseIf RadioButton16.Checked = True Then
            Label2.Text = "L7"
        ElseIf RadioButton17.Checked = True Then
            Label2.Text = "L8"
        ElseIf RadioButton18.Checked = True Then
            Label2.Text = "L9"
        ElseIf RadioButton19.Checked = True Then
            Label2.Text = "L10"
        End If
    End Sub
    ''' <summary>
    ''' Resets the form: both labels show "---", both result pictures are emptied, and the input
    ''' palette is redrawn.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Label1.Text = "---"
        Label2.Text = "---"
        ' Setting Image to Nothing after Dispose lets later IsNot Nothing checks, including the
        ' one in SaveFileDialog2_FileOk, see that there is no result.
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If
        ' Form1_Load disposes the current input bitmap before drawing the new one.
        Form1_Load(sender, e)
    End Sub
    ''' <summary>
    ''' Only sets the filter and opens the dialog; the file itself is written in
    ''' SaveFileDialog1_FileOk, which runs when a name is confirmed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        '保存先のダイアログ表示
        SaveFileDialog1.Filter = "BMP形式|*.bmp|GIF形式|*.gif|JPEG形式|*.jpeg|PNG形式|*.png"
        ' The returned DialogResult is not checked, so cancelling simply closes the dialog without
        ' writing anything.
        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Works like Button4, but for the dialog that saves PictureBox2.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        '保存先のダイアログ表示
        SaveFileDialog2.Filter = "BMP形式|*.bmp|GIF形式|*.gif|JPEG形式|*.jpeg|PNG形式|*.png"
        SaveFileDialog2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the input palette in PictureBox1. The extension is upper-cased so ".Png" also matches.
    ''' A name without an extension gets the selected filter's extension through the dialog's
    ''' default AddExtension; any other extension, such as ".jpg", matches no branch, so no file is
    ''' written.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        'Save先が指定された
        Dim extension As String = System.IO.Path.GetExtension(SaveFileDialog1.FileName).ToUpper
        If extension = ".BMP" Then
            ' The format is passed explicitly, so the file's contents follow the branch chosen by
            ' the extension.
            PictureBox1.Image.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        ElseIf extension = ".GIF" Then
            PictureBox1.Image.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
        ElseIf extension = ".JPEG" Then
            PictureBox1.Image.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf extension = ".PNG" Then
            PictureBox1.Image.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
        End If
    End Sub

    ''' <summary>
    ''' Saves PictureBox2, the upper result drawn by Button1, with the same extension rule as dialog
    ''' 1. Before Button1, or after Button3, there is no result: the name is refused and the dialog
    ''' stays open.
    ''' </summary>
    Private Sub SaveFileDialog2_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog2.FileOk
        'Save先が指定された
        If PictureBox2.Image Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        Dim extension As String = System.IO.Path.GetExtension(SaveFileDialog2.FileName).ToUpper
        If extension = ".BMP" Then
            PictureBox2.Image.Save(SaveFileDialog2.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        ElseIf extension = ".GIF" Then
            PictureBox2.Image.Save(SaveFileDialog2.FileName, System.Drawing.Imaging.ImageFormat.Gif)
        ElseIf extension = ".JPEG" Then
            PictureBox2.Image.Save(SaveFileDialog2.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf extension = ".PNG" Then
            PictureBox2.Image.Save(SaveFileDialog2.FileName, System.Drawing.Imaging.ImageFormat.Png)
        End If
    End Sub
End Class
