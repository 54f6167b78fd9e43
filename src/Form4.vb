' Plots each of num entries on Panel1 as a small mark whose X grows with (longarm + shortarm) /
' sumarm and whose Y grows with longarm / shortarm / summod, scaled by the trackbars and
' NumericUpDown3 and shifted by NumericUpDown1 and NumericUpDown2. Most handlers change a pen
' colour, a menu check mark or a control value and then call Panel1.Refresh, which raises
' Panel1_Paint, which passes a Graphics to Coordinate. The save menu item runs the same Coordinate
' on a bitmap, so the file matches the screen. Button1 reads the ploidy into times, resets Range,
' calls Analyse1 and lists groups of times consecutive Range entries, which Coordinate can also
' outline. The data arrays and counters are defined outside this class and read here.
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class Form4
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pen for the two axes.
    ''' </summary>
    Private myPen As New Pen(Color.Black, 2)
    ''' <summary>
    ''' Pen for marks of entries whose box in CheckedListBox1 is checked; that takes precedence over
    ''' armPen and suiPen.
    ''' </summary>
    Private bPen As New Pen(Color.Blue, 3)
    Private drawFont As New Drawing.Font("Arial", 10)
    Private drawBrush As New SolidBrush(System.Drawing.Color.Black)
    ''' <summary>
    ''' Pen for marks of unchecked entries whose suiarm is 0.
    ''' </summary>
    Private armPen As New Pen(Color.Black, 3)
    ''' <summary>
    ''' Pen for marks of unchecked entries whose suiarm is non-zero.
    ''' </summary>
    Private suiPen As New Pen(Color.Red, 3)
    ''' <summary>
    ''' Pen for the group outlines drawn when MenuItem13 is checked.
    ''' </summary>
    Private linePen As New Pen(Color.Green, 1)
    ''' <summary>
    ''' Holds the panel Graphics from the latest paint; the save handler uses it as the resolution
    ''' source for its bitmap.
    ''' </summary>
    Private formGraphics As Drawing.Graphics


    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Create a form graphics object

        If formGraphics IsNot Nothing Then formGraphics.Dispose()
        formGraphics = Panel1.CreateGraphics()
        ' Set Smoothing mode to facilitate drawing smooth images

        formGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed

        ' Sets the slider limits on Paintform, not on this form, in proportion to both the entry
        ' count and this panel's size.
        Paintform.TrackBar1.Maximum = num * Panel1.Width
        Paintform.TrackBar2.Maximum = num * Panel1.Height
        Coordinate(formGraphics)

    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Panel1.Refresh()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Panel1.Refresh()
    End Sub

    Private Sub Form4_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancels the close and hides the form instead, so its pens, checks and slider values
        ' remain when it is shown again.
        e.Cancel = True
        Me.Hide()
    End Sub
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Panel1.Refresh()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Panel1.Refresh()
    End Sub
    ''' <summary>
    ''' Writes each key with its paired value to the console; myValues must hold at least as many
    ''' items as myKeys.
    ''' </summary>
    Public Shared Sub PrintKeysAndValues(ByVal myKeys() As Single, ByVal myValues() As Integer)
        Dim i As Integer
        For i = 0 To myKeys.Length - 1
            Console.WriteLine("   {0,-10}: {1}", myKeys(i), myValues(i))
        Next i
        Console.WriteLine()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim msg As String
            Dim result As DialogResult
            Dim i As Integer
            ' The two forms are taken out of the top-most layer while the input box is open so
            ' they cannot cover it; the Finally puts them back even if the input fails.
            infoform.TopMost = False
            Toolform.TopMost = False

            ' The current times is offered as the default, and Cancel returns an empty string,
            ' which skips all the work below.
            msg = InputBox("INPUT CHROMOSOME PLOIDY", "CHROMOSOME PLOIDY", times, -1, -1)
            If msg <> "" Then
                ' Range is reset to the identity mapping, so no ordering from an earlier run
                ' remains when Analyse1(1) starts.
                For i = 0 To 255
                    Range(i) = i
                Next

                ' Text that is not a number throws here and is reported by the Catch as a message
                ' box.
                times = CType(msg, Integer)

                Analyse1(1)
                ' The list is written only when the count left after removing bchrom and suichrom
                ' divides evenly by times.
                If (num - bchrom - suichrom) Mod times = 0 Then
                    RichTextBox1.Text = "Group list"

                    RichTextBox1.AppendText(vbLf + "******")
                    For i = 1 To num
                        RichTextBox1.AppendText(vbLf + Str(Range(i)))
                        ' After every times entries a group number is written; with times = 2, "--
                        ' 1--" follows entry 2 and "-- 2--" follows entry 4, Str adding a leading
                        ' space.
                        If i Mod times = 0 Then RichTextBox1.AppendText(vbLf + "--" + Str(i / times) + "--")
                    Next
                    info()
                    Panel1.Refresh()
                    result = MessageBox.Show("Show group result?", "group", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If result = DialogResult.Yes Then
                        Rangeform.Show()
                        Rangeform.Refresh()
                    End If

                End If


            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally
            infoform.TopMost = True
            Toolform.TopMost = True
        End Try

    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        Panel1.Refresh()
    End Sub

    Private Sub Panel1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.SizeChanged
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        infoform.TopMost = False
        Toolform.TopMost = False


        ' Each colour menu item follows this pattern: lower the other forms, change one pen or
        ' brush, restore them and repaint; here it is armPen.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then armPen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        infoform.TopMost = False
        Toolform.TopMost = False

        ' drawBrush colours all text: the labels, the modulus line and the axis caption.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then drawBrush.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        infoform.TopMost = False
        Toolform.TopMost = False

        If ColorDialog1.ShowDialog() = DialogResult.OK Then bPen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        infoform.TopMost = False
        Toolform.TopMost = False


        If ColorDialog1.ShowDialog() = DialogResult.OK Then suiPen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        infoform.TopMost = False
        Toolform.TopMost = False

        If ColorDialog1.ShowDialog() = DialogResult.OK Then myPen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        infoform.TopMost = False
        Toolform.TopMost = False


        ' netPen draws the background grid controlled by MenuItem12.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then netPen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Same slider limits as in Panel1_Paint, but computed from Paintform's own panel.
        Paintform.TrackBar1.Maximum = num * Paintform.Panel1.Width
        Paintform.TrackBar2.Maximum = num * Paintform.Panel1.Height
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Panel1.Refresh()
    End Sub


    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' MenuItem12 toggles the 20-pixel grid.
        MenuItem12.Checked = Not MenuItem12.Checked
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' MenuItem13 toggles the group outlines.
        MenuItem13.Checked = Not MenuItem13.Checked
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        infoform.TopMost = False
        Toolform.TopMost = False

        If ColorDialog1.ShowDialog() = DialogResult.OK Then linePen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' MenuItem15 adds each entry's two plotted values to its label.
        MenuItem15.Checked = Not MenuItem15.Checked
        Panel1.Refresh()
    End Sub

    Private Sub NumericUpDown3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        Panel1.Refresh()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' formGraphics is set only in Panel1_Paint, so the panel must have painted once before
        ' saving. The bitmap takes the panel's white, which JPEG and Bitmap files need.
        Dim tempBimap As New Bitmap(Panel1.Width, Panel1.Height, formGraphics)
        Dim tempgraphics As Graphics = Graphics.FromImage(tempBimap)
        Dim result As DialogResult
        infoform.TopMost = False
        Toolform.TopMost = False
        Dim sfd As New SaveFileDialog   '使用保存文件对话框

        sfd.Filter = "PNG Files(*.png)|*.png;*.PNG|JPEG Files(*.jpg)|*.jpg;*.JPG|Bitmap Files(*.bmp)|*.bmp;*.BMP|ALL Files(*.*)|*.*"
        sfd.FileName = "" '设置默认文件名
        sfd.DefaultExt = ".png" '设置文件的默认扩展名
        sfd.CheckPathExists = True '是否检查文件名合法
        result = sfd.ShowDialog()
        If result = DialogResult.OK Then
            tempgraphics.Clear(Panel1.BackColor)
            Coordinate(tempgraphics)
            ' FilterIndex is 1-based, so it is shifted to index this array; for example the JPEG
            ' filter (2) picks element 1, and the All Files filter (4) saves as PNG.
            tempBimap.Save(sfd.FileName, {Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png}(sfd.FilterIndex - 1))
        End If
        tempgraphics.Dispose() : tempBimap.Dispose() : sfd.Dispose()
        infoform.TopMost = True
        Toolform.TopMost = True

    End Sub
    ''' <summary>
    ''' Draws the full plot on whatever Graphics it is given, so the panel and the saved bitmap
    ''' share one drawing path; any exception is shown as a message instead of being propagated.
    ''' </summary>
    Private Sub Coordinate(ByVal tempgraphics As Graphics)
        Try
            Dim i, fidi, fidj As Integer
            Dim point() As Drawing.Point
            Dim onex(), oney() As Integer

            If MenuItem12.Checked = True Then

                ' The loop runs from 2 up to floor(Height / 20), because the line for i = 1 would
                ' lie on the X axis at Height - 20; with Height 205 the lines fall at y = 165,
                ' 145, down to 5.
                For i = 2 To (Panel1.Height - Panel1.Height Mod 20) / 20

                    tempgraphics.DrawLine(netPen, 0, Panel1.Height - i * 20, Panel1.Width, Panel1.Height - i * 20)

                Next
                ' Vertical lines likewise start at x = 40, since x = 20 is the Y axis.
                For i = 2 To (Panel1.Width - Panel1.Width Mod 20) / 20

                    tempgraphics.DrawLine(netPen, i * 20, 0, i * 20, Panel1.Height)

                Next

            End If


            tempgraphics.DrawLine(myPen, 0, Panel1.Height - 20, Panel1.Width, Panel1.Height - 20)
            tempgraphics.DrawLine(myPen, 20, 0, 20, Panel1.Height)

            If num > 1 Then
                For i = 1 To num
                    ' Worked example: longarm 3, shortarm 1, sumarm 40, TrackBar1 200,
                    ' NumericUpDown3 1 and NumericUpDown1 0 give 4 / 40 * 200 = 20, so fidi = 40.
                    fidi = 20 + CType((longarm(i) + shortarm(i)) / sumarm * TrackBar1.Value * NumericUpDown3.Value, Integer) + NumericUpDown1.Value * NumericUpDown3.Value

                    ' Adding 0.001 keeps a zero shortarm from dividing by zero; with longarm 3,
                    ' shortarm 1, summod 3 and TrackBar2 100, the offset rounds to 100 pixels
                    ' above the X axis.
                    fidj = Panel1.Height - 20 - CType(longarm(i) / (shortarm(i) + 0.001) / summod * TrackBar2.Value * NumericUpDown3.Value, Integer) - NumericUpDown2.Value * NumericUpDown3.Value
                    ' Item i of CheckedListBox1 belongs to entry i, so the list needs at least num
                    ' + 1 items.
                    If CheckedListBox1.GetItemChecked(i) = False Then
                        If suiarm(i) = 0 Then
                            ' Each mark is a short diagonal stroke across the point from (x-1,
                            ' y-1) to (x+1, y+1).
                            tempgraphics.DrawLine(armPen, fidi - 1, fidj - 1, fidi + 1, fidj + 1)


                        Else
                            tempgraphics.DrawLine(suiPen, fidi - 1, fidj - 1, fidi + 1, fidj + 1)


                        End If

                    Else
                        tempgraphics.DrawLine(bPen, fidi - 1, fidj - 1, fidi + 1, fidj + 1)

                    End If


                    If MenuItem15.Checked = False Then
                        tempgraphics.DrawString(Str(ID(i)), drawFont, drawBrush, fidi, fidj)
                    Else
                        ' For the worked entry above the label reads the ID followed by "(10.00,
                        ' 3.00)": the X value as a percentage and the arm ratio.
                        tempgraphics.DrawString(Str(ID(i)) + "(" + ((longarm(i) + shortarm(i)) / sumarm * 100).ToString("F") + ", " + (longarm(i) / (shortarm(i) + 0.001)).ToString("F") + ")", drawFont, drawBrush, fidi, fidj)

                    End If

                Next

                If MenuItem13.Checked = True Then
                    ReDim point(times - 1)
                    If times > 1 Then
                        ' The Double bound is rounded to Integer; for example 10 entries with
                        ' times 3 give 3 groups, and the leftover entry is not outlined.
                        For fidi = 1 To (num - bchrom) / times

                            ReDim onex(times)
                            ReDim oney(times)
                            For fidj = 1 To times
                                ' Group member j of group k is entry Range((k - 1) * times + j),
                                ' placed by the same formulas as the marks above; onex and oney
                                ' are used from index 1.
                                onex(fidj) = 20 + CType((longarm(Range((fidi - 1) * times + fidj)) + shortarm(Range((fidi - 1) * times + fidj))) / sumarm * TrackBar1.Value * NumericUpDown3.Value, Integer) + NumericUpDown1.Value * NumericUpDown3.Value

                                oney(fidj) = Panel1.Height - 20 - CType(longarm(Range((fidi - 1) * times + fidj)) / (shortarm(Range((fidi - 1) * times + fidj)) + 0.001) / summod * TrackBar2.Value * NumericUpDown3.Value, Integer) - NumericUpDown2.Value * NumericUpDown3.Value
                                point(fidj - 1).X = onex(fidj)
                                point(fidj - 1).Y = oney(fidj)

                            Next fidj
                            If times > 2 Then
                                ' X and Y are sorted separately from index 1, so element 1 holds
                                ' each minimum and element times each maximum, giving the group's
                                ' bounding rectangle.
                                System.Array.Sort(onex, 1, times)
                                System.Array.Sort(oney, 1, times)

                                tempgraphics.DrawRectangle(linePen, onex(1), oney(1), onex(times) - onex(1), oney(times) - oney(1))

                            Else
                                tempgraphics.DrawLine(linePen, onex(1), oney(1), onex(2), oney(2))
                                ' The circle is centred on the midpoint and its diameter equals
                                ' the distance between the two points, so it passes through both;
                                ' for (0,0) and (6,8) the distance is 10 and the box starts at
                                ' (-2,-1) with size 10.
                                tempgraphics.DrawEllipse(linePen, CSng((onex(1) + onex(2)) / 2 - (((onex(1) - onex(2)) ^ 2 + (oney(1) - oney(2)) ^ 2) ^ 0.5) / 2), CSng((oney(1) + oney(2)) / 2 - (((onex(1) - onex(2)) ^ 2 + (oney(1) - oney(2)) ^ 2) ^ 0.5) / 2), CSng(((onex(1) - onex(2)) ^ 2 + (oney(1) - oney(2)) ^ 2) ^ 0.5), CSng(((onex(1) - onex(2)) ^ 2 + (oney(1) - oney(2)) ^ 2) ^ 0.5))
                            End If
                            
                        Next fidi
                    End If


                End If


            End If

            ' The modulus shown is the ratio of the vertical slider to the horizontal slider,
            ' followed by the ploidy.
            tempgraphics.DrawString("modulus = " + (TrackBar2.Value / TrackBar1.Value).ToString("F") + ", " + Str(times) + "n", drawFont, drawBrush, 22, 0)

            ' The axis caption sits in the 20-pixel margin below the X axis.
            tempgraphics.DrawString("X:  long arm + shot arm      Y:  long arm / shot arm", drawFont, drawBrush, 20, Panel1.Height - 18)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        MenuItem16.Checked = Not MenuItem16.Checked
        ' MenuItem16 keeps its check mark in step with whether this form stays on top.
        Me.TopMost = Not Me.TopMost
    End Sub

End Class
