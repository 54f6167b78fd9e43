''' <summary>
''' The chromosome data shared by every window, the window instances, and the procedures that
''' the forms and Module2 call. Slots 0 to 511 exist; chromosome i lives in slot i.
''' </summary>
Module Module1
    Public num As Integer = 1
    Public times As Integer = 2
    Public bchrom, suichrom, ln As Integer
    Public Range(511), ID(511) As Integer
    Public longarm(511), shortarm(511), suiarm(511) As Single
    Public sumarm, summod As Single
    ' Units per image pixel.
    Public Staff As Single = 1
    Public picsize As Single = 1
    Public PicArea As Single
    ' PicPoint holds the chromosome markers in image pixels; lp the outline being drawn, in
    ' screen pixels, with lp(ln + 1) the point that follows the mouse.
    Public PicPoint(511), lp(511) As Point
    Public MDown1X, MDown1Y, MDown2X, MDown2Y, armlongth As Single
    Public lf, lleft, down As Boolean
    Public typestr(6) As String
    Public Picpath As String = ""
    ' "survey" (Length), "size" (Size) or "NULL".
    Public operate As String = "NULL"
    Public colorpen As New Pen(Color.Red, 2)
    Public netPen As New Pen(Color.LightGray, 1)
    Public upper As New UpperComparer

    ' The main window comes first, since the other windows repaint it while they are built.
    Public Mainform As New Form1
    Public Toolform As New Form2
    Public infoform As New Form3
    Public Paintform As New Form4
    Public Rangeform As New Form5
    Public StaffForm As New Form6
    Public PollenForm As New Form7
    Public Regform As New Form8
    Public Aboutform As New Form9

    ''' <summary>
    ''' Orders Singles from large to small.
    ''' </summary>
    Public Class UpperComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return CSng(y).CompareTo(CSng(x))
        End Function
    End Class

    ''' <summary>
    ''' Starts a new Length or Size outline.
    ''' </summary>
    Public Sub Init()
        ln = 0
        lleft = True
        lf = True
        down = False
        armlongth = 0
        MDown1X = 0 : MDown1Y = 0 : MDown2X = 0 : MDown2Y = 0
    End Sub

    ''' <summary>
    ''' Puts every slot back to what Form1_Load sets, leaves one chromosome and empties the lists
    ''' down to their heading item and the two group texts.
    ''' </summary>
    Public Sub ReClear()
        For i As Integer = 0 To 511
            Range(i) = i
            ID(i) = i
            longarm(i) = -1
            shortarm(i) = -1
            suiarm(i) = 0
            PicPoint(i) = Point.Empty
        Next
        num = 1
        ' Cleared whole and given the heading back: Mono's ListBox fails to repaint when a
        ' scrolled list loses its items one by one.
        For Each list As ListBox In New ListBox() {infoform.ListBox1, Paintform.CheckedListBox1}
            Dim heading As Object = list.Items(0)
            list.Items.Clear()
            list.Items.Add(heading)
        Next
        Rangeform.RichTextBox1.Clear()
        Paintform.RichTextBox1.Clear()
    End Sub

    ''' <summary>
    ''' Makes longarm(i) the longer arm.
    ''' </summary>
    Public Sub ChangeArm(ByVal i As Integer)
        If shortarm(i) > longarm(i) Then
            Dim arm As Single = longarm(i)
            longarm(i) = shortarm(i)
            shortarm(i) = arm
        End If
    End Sub

    ''' <summary>
    ''' Registers the file type "." + ext under HKEY_CLASSES_ROOT, opened by exe and shown with
    ''' icon.
    ''' </summary>
    Public Sub mak_fa(ByVal ext As String, ByVal type As String, ByVal exe As String, ByVal icon As String)
        Try
            Dim root As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
            root.CreateSubKey("." & ext).SetValue("", type)
            root.CreateSubKey(type & "\shell\open\command").SetValue("", exe & " ""%1""")
            root.CreateSubKey(type & "\DefaultIcon").SetValue("", icon)
        Catch ex As Exception
            ' A user who may not write the registry still gets the program started.
        End Try
    End Sub

    ''' <summary>
    ''' Writes the karyotype table into the Group window, one tab-separated line for each Range
    ''' position.
    ''' </summary>
    Public Sub info()
        Dim i, c, k As Integer
        Dim ratio As Single
        Dim group As String
        Rangeform.RichTextBox1.Text = "Group" & vbTab & "No." & vbTab & "Long arm" & vbTab & "Short arm" & vbTab & "Total" & vbTab & "Relative length" & vbTab & "Arm ratio" & vbTab & "Type"
        For i = 1 To num
            c = Range(i)
            If Paintform.CheckedListBox1.GetItemChecked(c) Then
                group = "B"
            ElseIf suiarm(c) <> 0 Then
                group = "Sat"
            Else
                group = CStr((i - 1) \ times + 1)
            End If
            ' The arm ratio as the Analysis window shows it.
            ratio = longarm(c) / (shortarm(c) + 0.001)
            Select Case ratio
                Case Is <= 1.0 : k = 1
                Case Is <= 1.7 : k = 2
                Case Is <= 3.0 : k = 3
                Case Is <= 7.0 : k = 4
                Case Else : k = 5
            End Select
            If shortarm(c) = 0 Then k = 6
            Rangeform.RichTextBox1.AppendText(vbLf & group & vbTab & c & vbTab & longarm(c).ToString("F2") & vbTab & shortarm(c).ToString("F2") & vbTab & (longarm(c) + shortarm(c)).ToString("F2") & vbTab & ((longarm(c) + shortarm(c)) / sumarm * 100).ToString("F2") & vbTab & ratio.ToString("F2") & vbTab & typestr(k))
        Next
        ' The window opens on the table's first column.
        Rangeform.RichTextBox1.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Orders the ordinary groups, blocks of times consecutive Range entries, by their summed
    ''' length, longest first. Satellite and B entries after them stay where they are.
    ''' </summary>
    Public Sub ReRange()
        Dim groups As Integer = (num - bchrom - suichrom) \ times
        Dim old() As Integer = Range.Clone()
        Dim order(groups), g, m As Integer
        Dim keys(groups) As Single
        For g = 0 To groups - 1
            order(g) = g
            For m = 1 To times
                keys(g) += longarm(old(g * times + m)) + shortarm(old(g * times + m))
            Next
        Next
        Array.Sort(keys, order, 0, groups, upper)
        For g = 0 To groups - 1
            For m = 1 To times
                Range(g * times + m) = old(order(g) * times + m)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The ploidy-4 counterpart of Analyse2. Each window of two consecutive groups (positions
    ''' 1-8, 5-12, 9-16, ...) is split into the two groups of four with the least summed distance
    ''' within the groups. The split as it stands is tried first and kept on a tie.
    ''' </summary>
    Public Sub xAnaly()
        Dim k, j, p, q, mask, best, bits As Integer
        Dim cost, least As Double
        For k = 1 To num \ 4 - 1
            Dim id(8) As Integer
            Dim ID_mod(8), ID_len(8) As Single
            For j = 1 To 8
                id(j) = Range((k - 1) * 4 + j)
                ID_mod(j) = (longarm(id(j)) / (shortarm(id(j)) + 0.001)) / summod * Paintform.TrackBar2.Value / Paintform.TrackBar1.Value
                ID_len(j) = (longarm(id(j)) + shortarm(id(j))) / sumarm
            Next j
            least = Double.MaxValue
            ' Bit j - 1 of mask puts window entry j into the first group, which always holds
            ' entry 1; that leaves the 35 splits.
            For mask = 1 To 255 Step 2
                bits = 0
                For j = 0 To 7
                    bits += mask >> j And 1
                Next j
                If bits = 4 Then
                    cost = 0
                    For p = 1 To 7
                        For q = p + 1 To 8
                            If (mask >> (p - 1) And 1) = (mask >> (q - 1) And 1) Then
                                cost += Math.Pow((ID_mod(p) - ID_mod(q)) ^ 2 + (ID_len(p) - ID_len(q)) ^ 2, 0.5)
                            End If
                        Next q
                    Next p
                    If cost < least Then
                        least = cost
                        best = mask
                    End If
                End If
            Next mask
            p = (k - 1) * 4
            For Each inFirst As Integer In {1, 0}
                For j = 1 To 8
                    If (best >> (j - 1) And 1) = inFirst Then
                        p += 1
                        Range(p) = id(j)
                    End If
                Next j
            Next
        Next k
    End Sub
End Module
