''' <summary>
''' Records four measurements for each of up to 256 specimens in the Pollen table, and lets the user
''' enter, browse, load and save them as tab-separated GB2312 text. The list box holds one item per
''' specimen, and list index k shows column k + 1 of the table. PollenNUM tracks the item count. The
''' toolbar opens, saves, adds, removes and clears specimens. The four measurement buttons copy the
''' shared entry box into the selected specimen. The combo box relabels the form and buttons, and
''' those labels become the header line that saving writes and loading skips.
''' </summary>
Public Class Form7
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '该调用是 Windows Form 设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Rows 1 to 4 each hold one measurement and columns 1 to 256 each hold one specimen, so
    ''' specimen n sits in column n; index 0 on either side is never read.
    ''' </summary>
    Dim Pollen(4, 256) As Single
    Dim PollenNUM As Integer = 1

    Private Sub Form7_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Relies on the list already holding at least one item; selecting it shows specimen 1 in
        ' the four boxes.
        ListBox1.SelectedIndex = PollenNUM - 1
        infoform.Hide()
        ' Setting the index in code does not raise SelectionChangeCommitted, so the labels stay as
        ' designed until the user picks a type.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedIndex is -1 after the list is cleared or deselected.
        If ListBox1.SelectedIndex >= 0 Then
            TextBox1.Text = Pollen(1, ListBox1.SelectedIndex + 1)
            TextBox2.Text = Pollen(2, ListBox1.SelectedIndex + 1)
            TextBox3.Text = Pollen(3, ListBox1.SelectedIndex + 1)
            TextBox4.Text = Pollen(4, ListBox1.SelectedIndex + 1)
        End If
    End Sub

    Private Sub opentext()
        Dim FileLine As String
        Dim temparray(4) As String
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "Text Files(*.txt)|*.txt;*.TXT|ALL Files(*.*)|*.*"
        dlg.FileName = ""
        dlg.DefaultExt = ".txt"
        dlg.CheckPathExists = True
        Dim result As DialogResult = dlg.ShowDialog()
        If result = DialogResult.OK Then
            Using sr As New System.IO.StreamReader(dlg.FileName, System.Text.Encoding.GetEncoding("GB2312"))
                ' Discards the first line, which is the header that savetext writes.
                FileLine = sr.ReadLine
                Dim i As Integer
                i = 0
                Do
                    FileLine = sr.ReadLine  ' Read one line from file 
                    ' At end of file ReadLine returns Nothing, which VB compares equal to an empty
                    ' string, so both the end marker and blank lines are skipped without being
                    ' counted.
                    If FileLine <> "" Then
                        i = i + 1
                        temparray = FileLine.Split(vbTab)
                        Dim j As Integer
                        ' Field 0 is the row number that savetext writes, and it is ignored. Each
                        ' value is converted to Single, so the load stops with an exception on a
                        ' non-number, on a line with fewer than five fields, or on a 257th row.
                        For j = 1 To 4
                            Pollen(j, i) = temparray(j)
                        Next
                        ' Item 1 already exists from clearPollen, so only later rows add items.
                        If i > 1 Then
                            ListBox1.Items.Add(i)
                        End If
                    End If
                Loop Until FileLine Is Nothing
                PollenNUM = i
                ListBox1.ClearSelected()
                ListBox1.SelectedIndex = PollenNUM - 1
            End Using
        End If
    End Sub

    Private Sub savetext()
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "Text Files(*.txt)|*.txt;*.TXT|Excel Files(*.xls)|*.xls;*.XLS|ALL Files(*.*)|*.*"
        dlg.FileName = ""
        dlg.DefaultExt = ".txt"
        dlg.CheckPathExists = True
        Dim result As DialogResult = dlg.ShowDialog()
        If result = DialogResult.OK Then
            Dim sw As New System.IO.StreamWriter(dlg.FileName, False, System.Text.Encoding.GetEncoding("GB2312"))
            ' The header is the current form and button labels, which opentext skips when reading.
            sw.WriteLine(Me.Text + vbTab + Button1.Text + vbTab + Button2.Text + vbTab + Button3.Text + vbTab + Button4.Text)
            For i = 1 To PollenNUM
                sw.WriteLine(i.ToString + vbTab + Pollen(1, i).ToString + vbTab + Pollen(2, i).ToString + vbTab + Pollen(3, i).ToString + vbTab + Pollen(4, i).ToString)
            Next
            sw.Close()
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' Actions are matched by button position, so reordering the toolbar changes which
            ' action runs.
            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0
                    Dim Result As DialogResult = MessageBox.Show("打开新文件将清空当前测量，要继续吗？", "打开？", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If Result = DialogResult.Yes Then
                        clearPollen()
                        opentext()
                    End If
                Case 1
                    savetext()
                Case 2
                    ' The new specimen's column keeps whatever was stored there, which is zero
                    ' after clearPollen.
                    PollenNUM = PollenNUM + 1
                    ListBox1.Items.Add(PollenNUM)
                    ListBox1.SelectedIndex = PollenNUM - 1
                Case 3
                    ' At least one specimen is always kept. With 3 items, PollenNUM drops to 2,
                    ' RemoveAt(2) removes the third item and index 1 is selected. The removed
                    ' values stay in the table and come back if the specimen is added again.
                    If ListBox1.Items.Count > 1 Then
                        PollenNUM = PollenNUM - 1
                        ListBox1.Items.RemoveAt(PollenNUM)
                        ListBox1.SelectedIndex = PollenNUM - 1
                    End If
                Case 4
                    clearPollen()
            End Select
        Catch ex As Exception
            ' A row that fails to load leaves the rows before it.
            PollenNUM = ListBox1.Items.Count
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clearPollen()
        ListBox1.Items.Clear()
        ListBox1.Items.Add("1")
        PollenNUM = 1
        For j = 1 To 4
            For i = 1 To 256
                Pollen(j, i) = 0
            Next
        Next
        ListBox1.SelectedIndex = PollenNUM - 1
    End Sub

    ''' <summary>
    ''' Stores the measured value into row of the selected specimen and shows it in box. A text
    ''' that is not a number is reported and leaves the value as it was.
    ''' </summary>
    Private Sub StoreValue(ByVal row As Integer, ByVal box As TextBox)
        Try
            ' With no selection this writes to column 0, which nothing reads.
            Pollen(row, ListBox1.SelectedIndex + 1) = TextBoxPollen.Text
            box.Text = TextBoxPollen.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        StoreValue(1, TextBox1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StoreValue(2, TextBox2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        StoreValue(3, TextBox3)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        StoreValue(4, TextBox4)
    End Sub

    Private Sub Form7_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and hiding keeps this instance and its measurements for the next showing; the
        ' buttons disabled in Form7_Paint are enabled again.
        e.Cancel = True
        Toolform.ToolBarButton2.Enabled = True
        Toolform.ToolBarButton3.Enabled = True
        Me.Hide()
    End Sub

    Private Sub Form7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Toolform.ToolBarButton2.Enabled = False
        Toolform.ToolBarButton3.Enabled = False
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        ' Pollen labels are polar axis, equatorial axis, wall and aperture. Leaf epidermis labels
        ' are stoma length, width and inner diameter, with the fourth left blank.
        Select Case ComboBox1.SelectedIndex
            Case 0
                Me.Text = "花粉"
                Button1.Text = "极轴"
                Button2.Text = "赤道轴"
                Button3.Text = "花粉壁"
                Button4.Text = "萌发孔"
            Case 1
                Me.Text = "叶表皮"
                Button1.Text = "气孔长"
                Button2.Text = "气孔宽"
                Button3.Text = "气孔内径"
                Button4.Text = ""
        End Select
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim answer As Single
        Try
            ' Divides the count by PicArea * Staff * Staff. For um the result is multiplied by
            ' 1,000,000 square micrometres per square millimetre, so both units report per square
            ' millimetre. For example, 50 over a product of 25000 gives 50 / 25000 * 1000000 =
            ' 2000. Any other unit text shows nothing.
            Select Case StaffForm.ComboBox1.Text
                Case "um"
                    answer = CSng(TextBox5.Text) / (PicArea * Staff * Staff) * 1000000
                    MsgBox("密度为: " + answer.ToString + " 个/平方毫米")
                Case "mm"
                    answer = CSng(TextBox5.Text) / (PicArea * Staff * Staff)
                    MsgBox("密度为: " + answer.ToString + " 个/平方毫米")
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
