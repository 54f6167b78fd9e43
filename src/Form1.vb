' Main window of a picture-measuring tool. It shows a loaded image, traces polylines ("survey") or
' polygons ("size") over it, and places numbered markers for entries whose arm values are read
' from and saved to text data files. The entry arrays (longarm, shortarm, PicPoint, Range), the
' tracing buffer lp with its count ln and the flags down, lleft and lf are declared outside this
' class and shared with the side forms. MouseDown commits points and MouseMove moves the floating
' next point and repaints. Paint draws the trace and ends it after a right press. MouseUp turns
' the pixel points into a length or an area scaled by Staff.
Imports System.Drawing.Drawing2D
Public Class Form1

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' These two handlers have no Handles clause, so they are attached here, after
        ' InitializeComponent has created Picture.
        AddHandler Picture.MouseMove, AddressOf Picture_MouseMove
        AddHandler Picture.MouseDown, AddressOf Picture_MouseDown
    End Sub

    ''' <summary>
    ''' Draws the short blue tick for each marker, both on screen and in the two image exports.
    ''' </summary>
    Dim PointPen As New Pen(Color.Blue, 5)
    ''' <summary>
    ''' Colours the captions and marker numbers; MenuItem16 can change it, and the exports reuse the
    ''' same brush.
    ''' </summary>
    Dim drawBrush As New SolidBrush(Color.Red)
    ''' <summary>
    ''' Folder of the executable, ending in a backslash. Form1_Load must set it before LoadSet or
    ''' SaveSet builds the Setting.ini path from it.
    ''' </summary>
    Dim exepath As String
    ''' <summary>
    ''' Drawing surface over an export bitmap; each export handler creates it and disposes of it.
    ''' </summary>
    Dim TempGrap As Graphics
    ''' <summary>
    ''' Outline of the size polygon as "x,y;x,y;..." in image pixels (screen position divided by
    ''' picsize), the form gu_GetArea parses.
    ''' </summary>
    Dim DrawSize As String

    ''' <summary>
    ''' Fills StaffForm.ListView1 from the block between "STARF;" and "END STARF;" in Setting.ini.
    ''' Each line is "text;value": the text becomes the item and the value its Tag, so "Default;1"
    ''' gives item "Default" with Tag "1". A missing file is first created holding just that default
    ''' entry.
    ''' </summary>
    Private Sub LoadSet()
        Dim strline As String
        Dim sl(2) As String
        If Not System.IO.File.Exists(exepath & "Setting.ini") Then
            ' File.Create returns an open stream; closing it at once frees the file for the
            ' StreamWriter on the next line.
            System.IO.File.Create(exepath & "Setting.ini").Close()
            Dim sw As New System.IO.StreamWriter(exepath & "Setting.ini")
            sw.WriteLine("STARF;")
            sw.WriteLine("Default;1")
            sw.WriteLine("END STARF;")
            sw.Close()
        End If
        Dim ts As New System.IO.StreamReader(exepath & "Setting.ini")
        strline = ts.ReadLine
        ' The outer loop scans every line and ignores anything outside a STARF block.
        Do
            If Not strline Is Nothing Then
                If strline.ToUpper = "STARF;" Then
                    strline = ts.ReadLine
                    Do
                        sl = strline.Split(New Char() {";"})
                        StaffForm.ListView1.Items.Add(sl(0))
                        StaffForm.ListView1.Items(StaffForm.ListView1.Items.Count - 1).Tag = sl(1)
                        ' The next line is read only while the current one is not the footer, so
                        ' the loop test stops on the footer before it is added as an item.
                        If strline.ToUpper <> "END STARF;" Then strline = ts.ReadLine
                    Loop Until strline Is Nothing OrElse strline.ToUpper = "END STARF;"
                End If
            End If
            ' Consumes the footer, or the next line when no block started here.
            strline = ts.ReadLine()
        Loop Until strline Is Nothing
        ts.Close()
    End Sub

    ''' <summary>
    ''' Writes the list back in the format LoadSet reads, replacing the file (append is False). Each
    ''' item's Tag must be set, since Tag.ToString is called on it. An empty list writes the default
    ''' entry, so the next start still loads one item.
    ''' </summary>
    Private Sub SaveSet()
        Dim i As Integer
        Dim sw As New System.IO.StreamWriter(exepath & "Setting.ini", False)
        sw.WriteLine("STARF;")
        If StaffForm.ListView1.Items.Count > 0 Then
            For i = 0 To StaffForm.ListView1.Items.Count - 1
                sw.WriteLine(StaffForm.ListView1.Items(i).Text & ";" & StaffForm.ListView1.Items(i).Tag.ToString)
            Next
        Else
            sw.WriteLine("Default;1")
        End If
        sw.WriteLine("END STARF;")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Compares a stored code with one derived from the stored user name, both read with
    ''' GetSetting. A match enables MenuItem3; otherwise Regform opens. A name that is empty or has
    ''' 32 or more characters goes straight to Regform.
    ''' </summary>
    Private Sub JudgeReg()
        Dim regnum(32), concaten(28), realnumber(28), strout(28) As Char
        Dim tem As String
        Dim i As Integer
        tem = GetSetting("NucType", "regist", "user", "")
        realnumber = GetSetting("NucType", "regist", "code", "")
        regnum = tem.ToCharArray
        ' Only indexes 0 to 28 of this fixed string are read, so it needs at least 29 characters.
        strout = "REGISTRATION_SALT_PLACEHOLDER_VALUE".ToCharArray
        If tem.Length > 0 And tem.Length < 32 Then
            ' Each of the 29 characters pairs a name character, reused cyclically through i Mod
            ' tem.Length, with the fixed character at the same index. The sum Mod 24, added to 65,
            ' always gives a letter from A to X.
            For i = 0 To 28
                concaten(i) = Chr(65 + (Asc(regnum(i Mod tem.Length)) + Asc(strout(i))) Mod 24)
            Next
            ' Overwrites indexes 5, 11, 17 and 23, giving five groups of five letters separated by
            ' dashes.
            For i = 5 To 23 Step 6
                concaten(i) = "-"
            Next
            If New String(realnumber) = New String(concaten) Then
                Me.MenuItem3.Enabled = True
            Else
                Regform.Show()
            End If
        Else
            Regform.Show()
        End If
    End Sub

    ''' <summary>
    ''' Yes ends the process at once with End. No and Cancel both set e.Cancel and keep the window
    ''' open. MsgBoxResult.Yes and DialogResult.Yes share the value 6, so the cast keeps the
    ''' comparison valid.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim sel As DialogResult
        sel = CType(MsgBox("Quit?", MsgBoxStyle.YesNoCancel), DialogResult)
        If sel = DialogResult.Yes Then
            End
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the type labels, resets entries 0 to 511 and shows the side forms. It then either opens
    ''' a file named on the command line or records the program path, and loads the settings last,
    ''' since LoadSet needs exepath.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim command As String
        typestr(1) = "M"
        typestr(2) = "m"
        typestr(3) = "sm"
        typestr(4) = "st"
        typestr(5) = "t"
        typestr(6) = "T"
        For i = 0 To 511
            Range(i) = i
            ID(i) = i
            ' -1 marks an entry with no measurement yet. The menu and closing handlers test
            ' longarm(1) and longarm(num) against it to decide whether there is data and whether
            ' it is complete.
            longarm(i) = -1
            shortarm(i) = -1
            suiarm(i) = 0
        Next
        StaffForm.ComboBox1.SelectedIndex = 0
        infoform.ListBox1.SelectedIndex = 1
        infoform.Show()
        Toolform.Show()
        command = Microsoft.VisualBasic.Command()
        ' Keeps everything up to and including the last backslash of the executable path.
        exepath = System.Windows.Forms.Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1)
        If command <> "" Then
            ' A path containing spaces arrives in quotes; the first and last characters are
            ' dropped when the argument ends with one.
            If command.EndsWith("""") Then
                command = command.Remove(0, 1)
                command = command.Remove(command.Length - 1, 1)
            End If
            If command.ToUpper.EndsWith(".NUC") Or command.ToUpper.EndsWith(".TXT") Then
                ReadText(command)
                ' Both sums start at 1000, and 1000 is taken off afterwards. sumarm ends as the
                ' total of long plus short arms; summod as the total of long/short ratios,
                ' skipping short arms of 0.1 or less. Arms (4,2) and (3,0) give sumarm 9 and
                ' summod 2.
                sumarm = 1000
                summod = 1000
                For i = 1 To num
                    sumarm = sumarm + longarm(i) + shortarm(i)
                    If shortarm(i) > 0.1 Then summod = summod + longarm(i) / shortarm(i)
                Next
                sumarm = sumarm - 1000
                summod = summod - 1000
                ' The track bar ranges grow with the entry count, one panel width or height per
                ' entry.
                Paintform.TrackBar1.Maximum = num * Paintform.Panel1.Width
                Paintform.TrackBar2.Maximum = num * Paintform.Panel1.Height
            End If
            ' A start that opens a file takes exepath from the stored setting, with the computed
            ' folder as the fallback.
            exepath = GetSetting("NucType", "exePath", "exePath", exepath)
        Else
            ' A plain start calls mak_fa with the executable path and saves that folder for later
            ' starts with a file argument.
            mak_fa("nuc", "nuc", exepath & "NucType.exe", exepath & "NucType.exe")
            SaveSetting("NucType", "exePath", "exePath", exepath)
        End If
        LoadSet()
    End Sub

    ''' <summary>
    ''' Draws, in order: the scale bar and captions, the optional 20-pixel grid, the optional group
    ''' outlines, the trace in progress and the numbered markers. Marker and trace coordinates are
    ''' scaled by picsize to match the displayed image.
    ''' </summary>
    Private Sub Picture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture.Paint
        Dim PaintDC As Graphics = e.Graphics
        Dim i, j As Integer
        Dim font As New Font("Black", 10)
        Dim scalepen As New Pen(Color.Black, 3)
        ' The bar length in pixels is NumericUpDown1's value / Staff * picsize, starting at x =
        ' 10; value 10, Staff 0.5 and picsize 1 give a bar from 10 to 30.
        PaintDC.DrawLine(scalepen, 10, 35, CInt(10 + CType(StaffForm.NumericUpDown1.Value, Single) / Staff * picsize), 35)
        If StaffForm.ListView1.SelectedItems.Count > 0 Then
            ' The first list item, index 0, draws no caption.
            If StaffForm.ListView1.SelectedIndices.Item(0) <> 0 Then
                PaintDC.DrawString(StaffForm.ListView1.Items.Item(StaffForm.ListView1.SelectedIndices.Item(0)).Text, font, drawBrush, 2, 2)
            End If
        End If
        PaintDC.DrawString(CType(StaffForm.NumericUpDown1.Value.ToString + StaffForm.ComboBox1.SelectedItem, String), font, drawBrush, 2, 15)
        font.Dispose() : scalepen.Dispose()
        If MenuItem20.Checked Then
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.HighSpeed
            ' Horizontal lines are spaced 20 pixels up from the bottom edge, one for each whole 20
            ' pixels of height: a height of 65 gives lines at y = 45, 25 and 5. Vertical lines are
            ' spaced from the left edge the same way.
            For i = 1 To (Picture.Height - Picture.Height Mod 20) / 20
                g.DrawLine(netPen, 0, Picture.Height - i * 20, Picture.Width, Picture.Height - i * 20)
            Next
            For j = 1 To (Picture.Width - Picture.Width Mod 20) / 20
                g.DrawLine(netPen, j * 20, 0, j * 20, Picture.Height)
            Next
        End If
        If MenuItem31.Checked Then
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.HighSpeed
            ' Entries are taken in the order held in Range, in groups of `times`, and each group
            ' is outlined. Nothing is drawn unless times exceeds 1.
            Dim longmp(times - 1) As Point
            If times > 1 Then
                ' The group count is (num - bchrom) / times, rounded by CInt; only entries
                ' Range(1) up to Range(count * times) are outlined.
                For j = 1 To CInt((num - bchrom) / times)
                    Dim picx(times), picy(times) As Integer
                    For i = 1 To times
                        picx(i) = CInt(PicPoint(Range((j - 1) * times + i)).X * picsize)
                        picy(i) = CInt(PicPoint(Range((j - 1) * times + i)).Y * picsize)
                        longmp(i - 1).X = picx(i)
                        longmp(i - 1).Y = picy(i)
                    Next
                    If times > 2 Then
                        ' Sorting slots 1..times of the x and y values separately gives the
                        ' group's bounding box, from the smallest to the largest coordinate.
                        Array.Sort(picx, 1, times)
                        Array.Sort(picy, 1, times)
                        g.DrawRectangle(colorpen, picx(1), picy(1), picx(times) - picx(1), picy(times) - picy(1))
                    Else
                        ' A pair gets a connecting line and a circle centred on its midpoint, with
                        ' the distance as diameter. Points (0,0) and (6,8) give distance 10 and a
                        ' circle whose 10-by-10 box starts at (-2,-1).
                        g.DrawLine(colorpen, picx(1), picy(1), picx(2), picy(2))
                        g.DrawEllipse(colorpen, CInt((picx(1) + picx(2)) / 2 - ((picx(1) - picx(2)) ^ 2 + (picy(1) - picy(2)) ^ 2) ^ 0.5 / 2), CInt((picy(1) + picy(2)) / 2 - ((picx(1) - picx(2)) ^ 2 + (picy(1) - picy(2)) ^ 2) ^ 0.5 / 2), CInt(((picx(1) - picx(2)) ^ 2 + (picy(1) - picy(2)) ^ 2) ^ 0.5), CInt(((picx(1) - picx(2)) ^ 2 + (picy(1) - picy(2)) ^ 2) ^ 0.5))
                    End If
                Next
            End If
        End If
        ' Drawing errors in the trace and markers are shown as a message instead of escaping the
        ' paint event.
        Try
            Dim g As Graphics = e.Graphics
            Dim myFont As New Font("Black", 12)
            Dim k1 As Integer
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' The committed segments lp(0)..lp(ln) are always drawn. The rubber-band segment to
            ' the floating point lp(ln+1) appears only after the pointer has moved since the last
            ' press, which is when MouseMove clears lf.
            If operate = "survey" Then
                If ln >= 1 Then
                    For i = 0 To ln - 1
                        g.DrawLine(colorpen, lp(i), lp(i + 1))
                    Next i
                End If
                If lleft Then
                    If Not lf Then
                        g.DrawLine(colorpen, lp(ln), lp(ln + 1))
                    End If
                Else
                    ' A right press cleared lleft, so this repaint ends the tool: it stops
                    ' tracking, sets operate back to "NULL" and calls Init.
                    down = False : lf = True
                    operate = "NULL"
                    Init()
                End If
            End If
            ' Same as survey, but the outline is closed back to lp(0). Two translucent fills are
            ' added: the committed polygon, and the triangle lp(0), lp(ln+1), lp(ln) that the
            ' pending point would add.
            If operate = "size" Then
                If ln >= 1 Then
                    For i = 0 To ln - 1
                        g.DrawLine(colorpen, lp(i), lp(i + 1))
                    Next i
                End If
                If lleft Then
                    If Not lf Then
                        g.DrawLine(colorpen, lp(ln), lp(ln + 1))
                        g.DrawLine(colorpen, lp(ln + 1), lp(0))
                        If ln > 0 Then
                            ' Alpha &H80 (128 of 255) leaves the image visible through the fill.
                            Dim tbrush As New SolidBrush(Color.FromArgb(&H80, 0, &H80, &H20))
                            Dim tfill As FillMode = FillMode.Winding
                            Dim tp(ln) As Point
                            For i = 0 To ln
                                tp(i) = lp(i)
                            Next
                            e.Graphics.FillPolygon(tbrush, tp, tfill)
                            Dim tbrush1 As New SolidBrush(Color.FromArgb(&H40, 0, &H20, &H20))
                            Dim pp(2) As Point
                            pp(0) = lp(0)
                            pp(1) = lp(ln + 1)
                            pp(2) = lp(ln)
                            e.Graphics.FillPolygon(tbrush1, pp, tfill)
                            tbrush.Dispose() : tbrush1.Dispose()
                        End If
                    End If
                Else
                    ' When a right press ends the polygon, it is closed and filled one last time,
                    ' and then the tool state is reset as for survey.
                    g.DrawLine(colorpen, lp(ln), lp(0))
                    If ln > 0 Then
                        Dim tbrush As New SolidBrush(Color.FromArgb(&H80, 0, &H40, &H40))
                        Dim tfill As FillMode = FillMode.Winding
                        Dim tp(ln) As Point
                        For i = 0 To ln
                            tp(i) = lp(i)
                        Next
                        e.Graphics.FillPolygon(tbrush, tp, tfill)
                        tbrush.Dispose()
                    End If
                    down = False : lf = True
                    operate = "NULL"
                    Init()
                End If
            End If
            ' Entries whose X or Y is still zero count as unplaced and are skipped. Positions are
            ' stored in image pixels and multiplied by picsize for the screen.
            For k1 = 1 To num
                If PicPoint(k1).X * PicPoint(k1).Y <> 0 Then
                    g.DrawLine(PointPen, PicPoint(k1).X * picsize - 2, PicPoint(k1).Y * picsize, PicPoint(k1).X * picsize + 2, PicPoint(k1).Y * picsize)
                    g.DrawString(Str(k1), myFont, drawBrush, PicPoint(k1).X * picsize, PicPoint(k1).Y * picsize)
                End If
            Next k1
            myFont.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the trapezoid (shoelace) rule to the closed outline, summing (x_i + x_next) *
    ''' (y_next - y_i) / 2 with the last point wrapping to the first. For "0,0;4,0;4,3" the terms
    ''' are 0, 12 and -6, so it returns 6.
    ''' </summary>
    Function gu_GetArea(ByVal strBorder As String) As Double
        '-----------------------------------------------------
        'Function Name      :   gu_GetArea
        'Parameter          :   （ByVal strBorder As String）
        'Return             :   Double
        'Func Purpose       :   函数用于计算由坐标串构成的封闭区域的面积
        'Example            :   Call gu_GetArea(strBorder)
        '-----------------------------------------------------

        Dim pntTemp1x As Double, pntTemp1y As Double
        Dim area As Double
        Dim i As Double
        ' Appending "" makes a Nothing argument count as empty, so it also returns 0.
        If Len(strBorder & "") = 0 Then
            Return 0
        End If
        Dim vPntCoordinate As Object = Split(strBorder, ";")  '用";"分割数组
        Dim intUbound As Integer = UBound(vPntCoordinate)
        Dim dblPntArray(intUbound, 1) As Double '定义二维数组，用于存放坐标点的值
        Dim vPntXY As Object

        For i = 0 To intUbound
            vPntXY = Split(vPntCoordinate(i), ",")    '用","分割数组
            ' Every pair must hold two numbers; CDbl throws on bad text, and the calling MouseUp
            ' handler shows the message.
            dblPntArray(i, 0) = CDbl(vPntXY(0))     '二位数组第一列为X值
            dblPntArray(i, 1) = CDbl(vPntXY(1))     '二位数组第二列为Y值
        Next

        area = 0.0#
        For i = 0 To intUbound
            If i = intUbound Then  '当计算到分割数组的最后一个值时，使得第零个数字与第N个数字求面积
                pntTemp1x = dblPntArray(0, 0)
                pntTemp1y = dblPntArray(0, 1)
            Else                   '将下一个数字的坐标值付给变量
                pntTemp1x = dblPntArray(i + 1, 0)
                pntTemp1y = dblPntArray(i + 1, 1)
            End If
            area = area + (dblPntArray(i, 0) + pntTemp1x) * (pntTemp1y - dblPntArray(i, 1)) / 2
        Next
        ' The absolute value gives a positive area for either drawing direction; the result is
        ' rounded to two decimals.
        Return Math.Round(Math.Abs(area), 2)

    End Function

    ''' <summary>
    ''' On a left release, survey adds the newest segment to the running length and size recomputes
    ''' the polygon area. Both are in image pixels scaled by Staff, and the area by Staff squared. A
    ''' right release stops tracking and releases the tool's toolbar button.
    ''' </summary>
    Private Sub Picture_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture.MouseUp
        Dim i As Integer
        Try
            Select Case operate
                Case "survey"
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        down = False : Toolform.ToolBarButton1.Pushed = False
                    Else
                        ' MDown1 is the newest committed point in image pixels and MDown2 the one
                        ' before it.
                        MDown1X = lp(ln).X / picsize
                        MDown1Y = lp(ln).Y / picsize
                        ' At the first point, the length and the previous point are still zero, so
                        ' the previous point is set to the current one and the first segment adds
                        ' 0. Points (0,0) then (3,4) with Staff 2 then show 10.
                        If armlongth = 0 And MDown2Y = 0 And MDown2X = 0 Then
                            MDown2Y = MDown1Y : MDown2X = MDown1X
                        End If
                        armlongth = armlongth + ((MDown1X - MDown2X) ^ 2 + (MDown1Y - MDown2Y) ^ 2) ^ 0.5
                        MDown2Y = MDown1Y : MDown2X = MDown1X
                        infoform.TextBox1.Text = armlongth * Staff
                        PollenForm.TextBoxPollen.Text = armlongth * Staff
                    End If
                Case "size"
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        down = False : Toolform.ToolBarButton7.Pushed = False
                    Else
                        ' Only the committed points lp(0)..lp(ln) go into the outline; the
                        ' floating point lp(ln+1) is left out.
                        DrawSize = (lp(0).X / picsize).ToString + "," + (lp(0).Y / picsize).ToString
                        For i = 1 To ln
                            DrawSize = DrawSize + ";" + (lp(i).X / picsize).ToString + "," + (lp(i).Y / picsize).ToString
                        Next
                        ' Area is in square units, hence two Staff factors: 6 square pixels at
                        ' Staff 0.5 shows 1.5.
                        infoform.TextBox1.Text = gu_GetArea(DrawSize) * Staff * Staff
                        PollenForm.TextBoxPollen.Text = gu_GetArea(DrawSize) * Staff * Staff
                    End If
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' While a tool is active, a left press fixes the next outline point and a right press ends
    ''' the outline; MouseUp and Paint finish the work. With no tool active, a left press places
    ''' the marker of the chromosome selected in the Data box, in image pixels.
    ''' </summary>
    Private Sub Picture_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If operate = "survey" Or operate = "size" Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The first press of a trace keeps ln at 0, so the start point lands in lp(0).
                ' Each later press moves ln on by one, so the floating slot becomes a committed
                ' point.
                If down Then ln = ln + 1
                lp(ln) = e.Location
                down = True : lleft = True : lf = True
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                lleft = False
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' Dividing by picsize stores image pixels, so the marker stays on the same image spot
            ' at any zoom: a click at (100,50) with picsize 2 stores (50,25).
            PicPoint(infoform.ListBox1.SelectedIndex) = New Point(CInt(e.X / picsize), CInt(e.Y / picsize))
            Picture.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The open point follows the pointer while a tool is active; the repaint also finishes an
    ''' outline that a right press ended.
    ''' </summary>
    Private Sub Picture_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If operate = "survey" Or operate = "size" Then
            If down Then
                ' lp(ln + 1) is the floating point. Clearing lf lets Paint draw the rubber-band
                ' segment to it.
                lp(ln + 1) = e.Location
                lf = False
            End If
            ' Repainting on every move inside a tool is also what lets Paint end a trace after a
            ' right press.
            Picture.Refresh()
        End If
        If MenuItem19.Checked Then
            ' The title shows the pointer position in image pixels while MenuItem19 is checked.
            Me.Text = "Karyotype Analysis 1.5   X=" & CInt(e.X / picsize) & "  Y=" & CInt(e.Y / picsize)
        End If
    End Sub

    ''' <summary>
    ''' Loads a user-chosen image at scale 1. It keeps its path in Picpath for the image export and
    ''' its pixel count in PicArea.
    ''' </summary>
    Private Sub openjpg()
        Dim openpicture As New OpenFileDialog
        openpicture.Filter = "JPEG Files(*.jpg)|*.jpg;*.JPG|ALL Files(*.*)|*.*"
        openpicture.FileName = ""
        openpicture.DefaultExt = ".jpg"
        openpicture.CheckFileExists = True
        openpicture.CheckPathExists = True
        Dim Sel As DialogResult
        ' The scale is reset before the dialog, so it is 1 even when the user cancels.
        picsize = 1
        Sel = openpicture.ShowDialog
        If Sel = DialogResult.OK Then
            Dim picstream As System.IO.Stream
            ' The stream is left open because an image made by FromStream needs its stream for as
            ' long as the image is used.
            picstream = System.IO.File.OpenRead(openpicture.FileName)
            Picpath = openpicture.FileName
            Picture.Image = System.Drawing.Bitmap.FromStream(picstream)
            Picture.Size = Picture.Image.Size
            picsize = 1
            PicArea = Picture.Image.Size.Height * Picture.Image.Size.Width
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

    End Sub

    ''' <summary>
    ''' Reads two formats. A .nuc file has "Begin;", "NUM=", optional "TIMES=", "PICPATH=", "STAFF="
    ''' and "MODE=" in that order, then "Data;" rows "ID;long;short;sui;range" and "Coordinate;"
    ''' rows "x;y". Any other file has blocks of "long;short" rows between "Begin;" and "End;", each
    ''' passed to ChangeArm.
    ''' </summary>
    Private Sub ReadText(ByVal filename As String)
        Dim ts As New System.IO.StreamReader(filename)
        Dim sl(5) As String
        ' The dummy value matches no header, so the first real line is read at the bottom of the
        ' loop.
        Dim strline As String = "start"
        Dim i, j, k As Integer
        If filename.EndsWith(".nuc") Or filename.EndsWith(".NUC") Then
            Do
                ' Header lines are uppercased, so Picpath is stored in capitals; Windows file
                ' paths ignore case.
                strline = strline.ToUpper
                If strline.StartsWith("BEGIN;") Then
                    strline = ts.ReadLine
                    strline = strline.ToUpper
                    ' A Begin block must start with NUM=; otherwise parsing stops and num keeps
                    ' its old value.
                    If strline.StartsWith("NUM=") Then
                        num = CInt(strline.Replace("NUM=", "").Replace(";", ""))
                        strline = ts.ReadLine
                        strline = strline.ToUpper
                        If strline.StartsWith("TIMES=") Then
                            times = CInt(strline.Replace("TIMES=", "").Replace(";", ""))
                            strline = ts.ReadLine
                            strline = strline.ToUpper
                        End If
                        ' Each optional key consumes a line only when it matches, so the keys must
                        ' appear in this fixed order.
                        If strline.StartsWith("PICPATH=") Then
                            Picpath = strline.Replace("PICPATH=", "").Replace(";", "")
                            If IO.File.Exists(Picpath) Then
                                Dim picstream As System.IO.Stream
                                picstream = System.IO.File.OpenRead(Picpath)
                                Picture.Image = System.Drawing.Bitmap.FromStream(picstream)
                                Picture.Size = Picture.Image.Size
                                picsize = 1
                            End If
                            strline = ts.ReadLine
                            strline = strline.ToUpper
                        End If
                        If strline.StartsWith("STAFF=") Then
                            Staff = CType((strline.Replace("STAFF=", "").Replace(";", "")), Single)
                            strline = ts.ReadLine
                            strline = strline.ToUpper
                        End If
                        If strline.StartsWith("MODE=") Then
                            ' MODE is lowercased again to match the ComboBox items.
                            StaffForm.ComboBox1.SelectedItem = strline.Replace("MODE=", "").Replace(";", "").ToLower
                            strline = ts.ReadLine
                            strline = strline.ToUpper
                        End If
                    Else
                        Exit Do
                    End If
                End If
                ' Sequential Ifs rather than ElseIf let the line left over from the header,
                ' normally "Data;", be handled in the same pass.
                If strline.StartsWith("DATA;") Then
                    For i = 1 To num
                        strline = ts.ReadLine
                        ' A data block shorter than NUM runs into the "Analyse;" header. Parsing
                        ' stops there and num is cut down to the rows read.
                        If strline.ToUpper.StartsWith("ANALYSE;") Then
                            MsgBox("Bad Format!")
                            num = i - 1
                            ts.Close()
                            Exit Sub
                        End If
                        sl = strline.Split(New Char() {";"})
                        ID(i) = CInt(sl(0))
                        longarm(i) = CType(sl(1), Single)
                        shortarm(i) = CType(sl(2), Single)
                        suiarm(i) = CType(sl(3), Single)
                        Range(i) = CInt(sl(4))
                        ' Lists grow only as needed, so list index i stays equal to entry number
                        ' i, and reopening a file adds no duplicates.
                        If infoform.ListBox1.Items.Count - 1 < i Then infoform.ListBox1.Items.Add(i)
                        If Paintform.CheckedListBox1.Items.Count - 1 < i Then Paintform.CheckedListBox1.Items.Add(i)
                    Next
                End If
                ' The Analyse text written between Data and Coordinate matches no key here, so the
                ' outer loop skips it.
                If strline.ToUpper.StartsWith("COORDINATE;") Then
                    For j = 1 To num
                        strline = ts.ReadLine
                        sl = strline.Split(New Char() {";"})
                        PicPoint(j).X = CInt(sl(0))
                        PicPoint(j).Y = CInt(sl(1))
                    Next
                End If
                strline = ts.ReadLine()
            Loop Until strline Is Nothing
        Else
            Do
                If strline.ToUpper.StartsWith("BEGIN;") Then
                    ' k restarts at each Begin block, so a later block overwrites entries from 1
                    ' and num ends as the last block's row count.
                    k = 0
                    strline = ts.ReadLine
                    strline = strline.ToUpper
                    Do
                        k = k + 1
                        sl = strline.Split(New Char() {";"})
                        longarm(k) = CType(sl(0), Single)
                        shortarm(k) = CType(sl(1), Single)
                        ChangeArm(k)
                        If infoform.ListBox1.Items.Count - 1 < k Then infoform.ListBox1.Items.Add(k)
                        If Paintform.CheckedListBox1.Items.Count - 1 < k Then Paintform.CheckedListBox1.Items.Add(k)
                        strline = ts.ReadLine
                        strline = strline.ToUpper
                    Loop Until strline.StartsWith("END;")
                    num = k
                End If
                strline = ts.ReadLine()
            Loop Until strline Is Nothing
        End If
        ' Selects the last list entry.
        infoform.ListBox1.SelectedIndex = infoform.ListBox1.Items.Count - 1
        ts.Close()
    End Sub

    ''' <summary>
    ''' Writes the .nuc layout ReadText parses, including the Analyse text from Rangeform and a
    ''' timestamp after "End;" that the reader never reaches. Str puts a leading space before
    ''' non-negative numbers; the reader's conversions accept it.
    ''' </summary>
    Private Sub WriteText(ByVal filename As String)
        Dim i As Integer
        Dim sw As New System.IO.StreamWriter(filename)
        sw.WriteLine("Begin;")
        sw.WriteLine("NUM=" + Str(num) + ";")
        sw.WriteLine("TIMES=" + Str(times) + ";")
        sw.WriteLine("PICPATH=" + Picpath + ";")
        sw.WriteLine("Staff=" + Staff.ToString + ";")
        ' No trailing ";" here; the reader strips ";" anyway, so the line parses either way.
        sw.WriteLine("MODE=" + StaffForm.ComboBox1.SelectedItem)
        sw.WriteLine("Data;")
        For i = 1 To num
            sw.WriteLine(Str(ID(i)) + ";" + Str(longarm(i)) + ";" + Str(shortarm(i)) + ";" + Str(suiarm(i)) + ";" + Str(Range(i)))
        Next
        sw.WriteLine("Analyse;")
        sw.WriteLine(Rangeform.RichTextBox1.Text)
        sw.WriteLine("Coordinate;")
        For i = 1 To num
            sw.WriteLine(Str(PicPoint(i).X) + ";" + Str(PicPoint(i).Y))
        Next
        sw.WriteLine("End;")
        sw.WriteLine(System.DateTime.Now)
        sw.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

    End Sub

    ''' <summary>
    ''' Opens a data file. When entry 1 already holds data, the user must first confirm that it will
    ''' be replaced. The side forms lose TopMost during the dialogs so they cannot cover them, then
    ''' get it back.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim i As Integer
        Try
            Dim Sel As DialogResult
            GC.Collect()
            infoform.TopMost = False
            Toolform.TopMost = False
            If longarm(1) <> -1 And shortarm(1) <> -1 Then
                Sel = MessageBox.Show("Open a new file will clean the current data!", "Open", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Sel = DialogResult.Yes Then
                    opentext()
                    sumarm = 1000
                    summod = 1000
                    For i = 1 To num
                        sumarm = sumarm + longarm(i) + shortarm(i)
                        If shortarm(i) > 0.1 Then summod = summod + longarm(i) / shortarm(i)
                    Next
                    sumarm = sumarm - 1000
                    summod = summod - 1000
                    Paintform.TrackBar1.Maximum = num * Paintform.Panel1.Width
                    Paintform.TrackBar2.Maximum = num * Paintform.Panel1.Height
                End If
            Else
                opentext()
                sumarm = 1000
                summod = 1000
                For i = 1 To num
                    sumarm = sumarm + longarm(i) + shortarm(i)
                    If shortarm(i) > 0.1 Then summod = summod + longarm(i) / shortarm(i)
                Next
                sumarm = sumarm - 1000
                summod = summod - 1000
                ' With no data loaded, the track bar ranges use fixed sizes of 600 and 400 per
                ' entry instead of the panel size.
                Paintform.TrackBar1.Maximum = num * 600
                Paintform.TrackBar2.Maximum = num * 400
            End If
            infoform.TopMost = True
            Toolform.TopMost = True
            Picture.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub opentext()
        Dim opendlg As New OpenFileDialog
        opendlg.Filter = "Nuc Files(*.nuc)|*.nuc;*.NUC|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
        opendlg.FileName = ""
        opendlg.DefaultExt = ".nuc"
        opendlg.CheckFileExists = True
        opendlg.CheckPathExists = True
        Dim Sel As DialogResult
        Sel = opendlg.ShowDialog
        If Sel = DialogResult.OK Then
            ' ReClear runs only after a file is chosen, so cancelling the dialog keeps the current
            ' data.
            ReClear()
            ReadText(opendlg.FileName)
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        openjpg()
        GC.Collect()
        infoform.TopMost = True
        Toolform.TopMost = True
        Picture.Refresh()
    End Sub

    Private Sub Picture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture.Click
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If MenuItem7.Checked Then
            infoform.Hide() : MenuItem7.Checked = False
        Else
            infoform.Show() : MenuItem7.Checked = True
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If MenuItem9.Checked Then
            Toolform.Hide() : MenuItem9.Checked = False
        Else
            Toolform.Show() : MenuItem9.Checked = True
        End If
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        If MenuItem8.Checked Then
            Paintform.Hide() : MenuItem8.Checked = False
        Else
            Paintform.Show() : MenuItem8.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' SaveSet runs first, so the settings are written even when closing is then cancelled. Saving
    ''' needs every entry up to num measured; otherwise closing is cancelled. Each entry goes
    ''' through ChangeArm before WriteText.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Sel As DialogResult
        Dim i As Integer
        infoform.TopMost = False
        Toolform.TopMost = False
        SaveSet()
        Dim savefile As SaveFileDialog
        If longarm(1) <> -1 And shortarm(1) <> -1 Then
            Sel = MessageBox.Show("Save current result?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If Sel = DialogResult.Yes Then
                If longarm(num) <> -1 And shortarm(num) <> -1 Then

                    savefile = New SaveFileDialog
                    savefile.Filter = "Nuc Files(*.nuc)|*.nuc;*.NUC|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
                    savefile.FileName = ""
                    savefile.DefaultExt = ".nuc"
                    savefile.CheckPathExists = True
                    Dim savesel As DialogResult
                    savesel = savefile.ShowDialog
                    If savesel = DialogResult.OK Then
                        For i = 1 To num
                            ChangeArm(i)
                        Next
                        WriteText(savefile.FileName)
                    End If
                Else
                    MessageBox.Show("Please complete the current process!")
                    e.Cancel = True
                End If
            Else
                If Sel = DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        If MenuItem10.Checked Then
            Rangeform.Hide() : MenuItem10.Checked = False
        Else
            Rangeform.Show() : MenuItem10.Checked = True
        End If
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        If ColorDialog1.ShowDialog() = DialogResult.OK Then colorpen.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        Dim Sel As DialogResult
        Dim savefile As SaveFileDialog
        Dim i As Integer
        If longarm(1) <> -1 And shortarm(1) <> -1 Then
            Sel = MessageBox.Show("Save current result?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If Sel = DialogResult.Yes Then
                If longarm(num) <> -1 And shortarm(num) <> -1 Then
                    savefile = New SaveFileDialog
                    savefile.Filter = "Nuc Files(*.nuc)|*.nuc;*.NUC|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
                    savefile.FileName = ""
                    savefile.DefaultExt = ".nuc"
                    savefile.CheckPathExists = True
                    Dim savesel As DialogResult
                    savesel = savefile.ShowDialog
                    If savesel = DialogResult.OK Then
                        For i = 1 To num
                            ChangeArm(i)
                        Next
                        WriteText(savefile.FileName)
                    End If
                    ' After saving, or after No below, the data is cleared and entry 1 is re-added
                    ' to both lists and selected, so numbering restarts at 1.
                    ReClear()
                    infoform.ListBox1.Items.Add("1")
                    infoform.ListBox1.SelectedIndex = 1
                    infoform.TextBox1.Text = 0
                    infoform.TextBox2.Text = ""
                    infoform.TextBox3.Text = ""
                    Paintform.CheckedListBox1.Items.Add("1")
                    Paintform.CheckedListBox1.SelectedIndex = 1
                    Picture.Refresh()
                Else
                    MessageBox.Show("Please complete the current process!")
                End If
            Else
                If Sel = DialogResult.No Then
                    ReClear()
                    infoform.ListBox1.Items.Add("1")
                    infoform.ListBox1.SelectedIndex = 1
                    infoform.TextBox1.Text = 0
                    infoform.TextBox2.Text = ""
                    infoform.TextBox3.Text = ""
                    Paintform.CheckedListBox1.Items.Add("1")
                    Paintform.CheckedListBox1.SelectedIndex = 1
                    Picture.Refresh()
                End If
            End If
        End If
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    ''' <summary>
    ''' Exit command. End stops the process at once after a save attempt, after No, or when there is
    ''' no data. Cancel, or an incomplete measurement, leaves the program running.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        Dim Sel As DialogResult
        Dim savefile As SaveFileDialog
        Dim i As Integer
        If longarm(1) <> -1 And shortarm(1) <> -1 Then
            Sel = MessageBox.Show("Save current result?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If Sel = DialogResult.Yes Then
                If longarm(num) <> -1 And shortarm(num) <> -1 Then

                    savefile = New SaveFileDialog
                    savefile.Filter = "Nuc Files(*.nuc)|*.nuc;*.NUC|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
                    savefile.FileName = ""
                    savefile.DefaultExt = ".nuc"
                    savefile.CheckPathExists = True
                    Dim savesel As DialogResult
                    savesel = savefile.ShowDialog
                    If savesel = DialogResult.OK Then
                        For i = 1 To num
                            ChangeArm(i)
                        Next
                        WriteText(savefile.FileName)
                    End If
                    End
                Else
                    MessageBox.Show("Please complete the current process!")
                End If
            Else
                If Sel = DialogResult.No Then
                    End
                End If
            End If
        Else
            End
        End If
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    Private Sub Picture_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture.DoubleClick

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        If ColorDialog1.ShowDialog() = DialogResult.OK Then drawBrush.Color = ColorDialog1.Color
        infoform.TopMost = True
        Toolform.TopMost = True
        Picture.Refresh()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        MenuItem19.Checked = Not MenuItem19.Checked
        Picture.Refresh()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        MenuItem20.Checked = Not MenuItem20.Checked
        Picture.Refresh()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Regform.Show()
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Picture.Refresh()
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        ' Writes the arrays as they stand, without the ChangeArm pass the new, exit and closing
        ' paths run first.
        If longarm(num) <> -1 And shortarm(num) <> -1 Then
            Dim savefile As New SaveFileDialog
            savefile.Filter = "Nuc Files(*.nuc)|*.nuc;*.NUC|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
            savefile.FileName = ""
            savefile.DefaultExt = ".nuc"
            savefile.CheckPathExists = True
            Dim Sel As DialogResult
            Sel = savefile.ShowDialog
            If Sel = DialogResult.OK Then
                WriteText(savefile.FileName)
            End If
        Else
            MessageBox.Show("Please complete the current process!")
        End If
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        infoform.TopMost = False
        Toolform.TopMost = False
        Dim Sel As DialogResult
        Dim savefile As New SaveFileDialog
        savefile.Filter = "Excel File(*.xls)|*.xls;*.XlS|Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
        savefile.FileName = ""
        savefile.DefaultExt = ".xls"
        savefile.CheckPathExists = True
        Sel = savefile.ShowDialog
        If Sel = DialogResult.OK Then
            ' The text is saved as plain text whatever extension is chosen.
            Rangeform.RichTextBox1.SaveFile(savefile.FileName, RichTextBoxStreamType.PlainText)
        End If
        infoform.TopMost = True
        Toolform.TopMost = True
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Aboutform.Show()
    End Sub

    ''' <summary>
    ''' Re-reads the source image from Picpath and draws the markers in image pixels, with no
    ''' picsize scaling and a 3-pixel tick. It then saves in the format of the chosen filter.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Try
            If Picpath <> "" Then
                Dim temppicture As New System.Drawing.Bitmap(Picpath)
                TempGrap = Graphics.FromImage(temppicture)
                Dim k1 As Integer
                infoform.TopMost = False
                Toolform.TopMost = False
                Dim savefile As New SaveFileDialog
                savefile.Filter = "PNG Files(*.png)|*.png;*.PNG|JPEG Files(*.jpg)|*.jpg;*.JPG|Bitmap Files(*.bmp)|*.bmp;*.BMP|ALL Files(*.*)|*.*"
                savefile.FileName = ""
                savefile.DefaultExt = ".png"
                savefile.CheckPathExists = True
                Dim Sel As DialogResult
                Sel = savefile.ShowDialog
                If Sel = DialogResult.OK Then
                    Dim myFont As New Font("Black", 12)
                    For k1 = 1 To num
                        If PicPoint(k1).X * PicPoint(k1).Y <> 0 Then
                            TempGrap.DrawLine(PointPen, PicPoint(k1).X, PicPoint(k1).Y, PicPoint(k1).X + 3, PicPoint(k1).Y)
                            TempGrap.DrawString(Str(k1), myFont, drawBrush, PicPoint(k1).X, PicPoint(k1).Y)
                        End If
                    Next k1
                    ' All Files keeps the image's loaded format.
                    temppicture.Save(savefile.FileName, {Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp, temppicture.RawFormat}(savefile.FilterIndex - 1))
                End If
                TempGrap.Dispose() : temppicture.Dispose()
                infoform.TopMost = True
                Toolform.TopMost = True
            Else
                MsgBox("Could not save the picture!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Try
            ' A blank bitmap the size of the image in image pixels gets only the markers, with no
            ' picture under them.
            Dim temppicture As New System.Drawing.Bitmap(CType(Picture.Width / picsize, Integer), CType(Picture.Height / picsize, Integer))
            TempGrap = Graphics.FromImage(temppicture)
            Dim k1 As Integer
            infoform.TopMost = False
            Toolform.TopMost = False
            Dim savefile As New SaveFileDialog
            savefile.Filter = "PNG Files(*.png)|*.png;*.PNG|JPEG Files(*.jpg)|*.jpg;*.JPG|Bitmap Files(*.bmp)|*.bmp;*.BMP|ALL Files(*.*)|*.*"
            savefile.FileName = ""
            savefile.DefaultExt = ".png"
            savefile.CheckPathExists = True
            Dim Sel As DialogResult
            Sel = savefile.ShowDialog
            If Sel = DialogResult.OK Then
                Dim myFont As New Font("Black", 12)
                For k1 = 1 To num
                    If PicPoint(k1).X * PicPoint(k1).Y <> 0 Then
                        TempGrap.DrawLine(PointPen, PicPoint(k1).X, PicPoint(k1).Y, PicPoint(k1).X + 3, PicPoint(k1).Y)
                        TempGrap.DrawString(Str(k1), myFont, drawBrush, PicPoint(k1).X, PicPoint(k1).Y)
                    End If
                Next k1
                ' All Files writes PNG data, as a new bitmap has no source format.
                temppicture.Save(savefile.FileName, {Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png}(savefile.FilterIndex - 1))
            End If
            TempGrap.Dispose() : temppicture.Dispose()
            infoform.TopMost = True
            Toolform.TopMost = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        MenuItem30.Checked = Not MenuItem30.Checked
        ' Keeps the main window above others while MenuItem30 is checked.
        Me.TopMost = Not Me.TopMost
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        MenuItem31.Checked = Not MenuItem31.Checked
        Picture.Refresh()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        PollenForm.Show()
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Shell("mspaint", AppWinStyle.NormalFocus)
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Shell("calc", AppWinStyle.NormalFocus)
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        StaffForm.Show()
    End Sub

    Private Sub Form1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' Repainting on focus redraws the markers and trace over anything that covered the
        ' picture.
        Picture.Refresh()
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub Form1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
    End Sub
End Class
