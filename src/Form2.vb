''' <summary>
''' Runs the measuring workflow from toolbar clicks, working on state shared through module-level
''' values such as num, operate, picsize and the arm arrays, and updating the info, paint, main and
''' range forms. Each click is routed by the button's position to one action: pick a tool mode, add
''' or drop a chromosome slot, zoom the picture, or set the ploidy and run the grouping analysis.
''' Errors are shown in a message box, and the helper forms are put back on top.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private formGraphics As Graphics
    Private drawFont As New Font("Arial", 10)
    Private drawBrush As New SolidBrush(Color.Black)
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim form As New Form1
        form.MdiParent = Me
        form.Show()

    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' The case follows the button's position in the Buttons collection, so reordering
            ' toolbar buttons changes which action runs; a button that is not found gives -1 and
            ' matches no case.
            Dim listIndex As Integer = Me.ToolBar1.Buttons.IndexOf(e.Button)
            Dim i As Integer
            Select Case listIndex
                Case 0
                    ' Buttons 0 and 1 are exclusive mode toggles: the chosen one is pushed, the
                    ' others released, Init() runs, and operate records the mode.
                    ToolBarButton1.Pushed = True
                    ToolBarButton7.Pushed = False
                    ToolBarButton4.Pushed = False
                    ToolBarButton5.Pushed = False
                    Init()
                    operate = "survey"
                Case 1
                    ToolBarButton7.Pushed = True
                    ToolBarButton1.Pushed = False
                    ToolBarButton4.Pushed = False
                    ToolBarButton5.Pushed = False
                    Init()
                    operate = "size"
                Case 2
                    ' A new slot is added only once both arms of the current slot hold a value
                    ' other than -1.
                    If longarm(num) <> -1 And shortarm(num) <> -1 Then
                        ' Both totals start at 1000, which is taken off again after the loop,
                        ' leaving the plain sums; e.g. arms 3/2 and 4/1 give sumarm 10 and summod
                        ' 1.5 + 4 = 5.5.
                        sumarm = 1000
                        summod = 1000
                        For i = 1 To num
                            sumarm = sumarm + longarm(i) + shortarm(i)
                            ' Short arms of 0.1 or less are left out of the ratio sum, so there is
                            ' no division by a zero or near-zero arm.
                            If shortarm(i) > 0.1 Then
                                summod = summod + longarm(i) / shortarm(i)
                            End If
                        Next
                        sumarm = sumarm - 1000
                        summod = summod - 1000
                        ' num is raised before it is listed, so list index num matches slot num;
                        ' the trackbar ranges allow one panel width or height per slot.
                        num = num + 1
                        Range(num) = num
                        infoform.ListBox1.Items.Add(num)
                        Paintform.CheckedListBox1.Items.Add(num)
                        infoform.TextBox2.Text = ""
                        infoform.TextBox3.Text = ""
                        infoform.ListBox1.SelectedIndex = num
                        Paintform.TrackBar1.Maximum = Paintform.Panel1.Width * num
                        Paintform.TrackBar2.Maximum = Paintform.Panel1.Height * num
                    Else
                        MessageBox.Show("请先完成当前测定！")
                    End If

                Case 3
                    Dim result As DialogResult = MessageBox.Show("确实要减少染色体条数吗？（数据将暂时保留）", "删除", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If result = DialogResult.Yes Then
                        If num > 1 Then
                            ' Selection moves back one item before item num leaves both lists; its
                            ' point is cleared and the form repainted before num drops, and one
                            ' slot always remains.
                            infoform.ListBox1.SelectedIndex = num - 1
                            infoform.ListBox1.Items.RemoveAt(num)
                            Paintform.CheckedListBox1.Items.RemoveAt(num)
                            PicPoint(num).X = 0
                            PicPoint(num).Y = 0
                            Me.Refresh()
                            num = num - 1
                            Paintform.TrackBar1.Maximum = Paintform.Panel1.Width * num
                            Paintform.TrackBar2.Maximum = Paintform.Panel1.Height * num
                        Else
                            MsgBox("染色体条数为1，无法减少！")
                        End If
                    End If
                Case 4
                    Dim size As Size = Mainform.Picture.Size
                    ' Zoom-in scales by 1.25 only while both sides are under 13000, e.g. 800x600
                    ' becomes 1000x750.
                    If size.Width < 13000 And size.Height < 13000 Then
                        picsize = picsize * 1.25
                        size.Width = size.Width * 1.25
                        size.Height = size.Height * 1.25
                        Mainform.Picture.Size = size

                    Else
                        MessageBox.Show("图片过大")
                    End If

                Case 5
                    ' Zoom-out uses 0.8, the inverse of 1.25, and has no lower limit.
                    picsize = picsize * 0.8
                    Dim size As Size = Mainform.Picture.Size
                    size.Width = size.Width * 0.8
                    size.Height = size.Height * 0.8
                    Mainform.Picture.Size = size
                Case 6
                    ' TopMost is lifted so the helper forms cannot cover the dialogs, and it is
                    ' restored afterwards, including in Catch.
                    infoform.TopMost = False
                    Toolform.TopMost = False
                    Dim times As String = InputBox("请输入染色体的倍体数", "倍体", Module1.times)
                    ' An empty answer, as from Cancel, skips the analysis; otherwise Range is
                    ' reset to the identity for entries 0 to 255 first.
                    If times <> "" Then
                        For j As Integer = 0 To 255
                            Range(j) = j
                        Next
                        Module1.times = times
                        Analyse1(1)
                        info()
                        Dim result As DialogResult = MessageBox.Show("显示分组结果吗？", "分组", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If result = DialogResult.Yes Then
                            Rangeform.Show()
                            Rangeform.Refresh()
                        End If
                    End If

                    infoform.TopMost = True
                    Toolform.TopMost = True
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            infoform.TopMost = True
            Toolform.TopMost = True
        End Try

    End Sub
    Private Sub Form2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Hiding instead of closing keeps this instance and its state for the next Show.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolBar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolBar1.MouseMove

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
