''' <summary>
''' The Scale box's staff entries and the pollen window.
''' </summary>
Public Class ScaleTests
    Inherits ProgramTest

    <Test>
    Public Sub SelectingAStaffEntrySetsTheUnitsPerPixel()
        StaffForm.Show()
        StaffForm.TextBox1.Text = "10x"
        StaffForm.TextBox2.Text = "0.5"
        StaffForm.Button1.PerformClick()
        ' Selecting raises SelectedIndexChanged, which copies the Tag into Staff.
        StaffForm.ListView1.Items(StaffForm.ListView1.Items.Count - 1).Selected = True
        Assert.AreEqual(0.5F, Staff)
        ' The StaffForm list is shared by all tests, so the added entry is removed again.
        StaffForm.ListView1.Items(StaffForm.ListView1.Items.Count - 1).Remove()
    End Sub

    <Test>
    Public Sub AddedAndDeletedEntriesSurviveSavingAndLoading()
        ' The file is written directly, so LoadSet reads exactly these two entries.
        IO.File.WriteAllLines("Setting.ini", {"STARF;", "Default;1", "40x;0.25", "END STARF;"})
        StaffForm.Show()
        StaffForm.ListView1.Items.Clear()
        Hand(Mainform, "LoadSet")
        StaffForm.ListView1.Items(0).Selected = True
        ' Removes "Default", leaving only "40x" before "10x" is added.
        StaffForm.Button2.PerformClick()
        StaffForm.TextBox1.Text = "10x"
        StaffForm.TextBox2.Text = "0.5"
        StaffForm.Button1.PerformClick()
        Hand(Mainform, "SaveSet")

        StaffForm.ListView1.Items.Clear()
        Hand(Mainform, "LoadSet")
        ' The saved list survives a clear and reload: the deleted entry is gone and the new one
        ' comes last.
        Assert.AreEqual({"40x", "10x"}, StaffForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray())
        ' Loaded Tags come back as strings, so they are compared as text.
        Assert.AreEqual({"0.25", "0.5"}, StaffForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) item.Tag.ToString()).ToArray())
    End Sub

    <Test>
    Public Sub AddWithoutAValueAddsNoEntryAndSavingKeepsTheRest()
        StaffForm.Show()
        StaffForm.ListView1.Items.Clear()
        ' A Single Tag, as Button1 would set it.
        StaffForm.ListView1.Items.Add("40x").Tag = 0.25F
        StaffForm.TextBox1.Text = "10x"
        StaffForm.TextBox2.Text = ""
        Using answer As New Dialogs()
            ' The empty value makes CSng throw, and the message box is answered.
            StaffForm.Button1.PerformClick()
        End Using
        Assert.AreEqual(1, StaffForm.ListView1.Items.Count)
        Hand(Mainform, "SaveSet")
        ' The Single 0.25 is written as "0.25", and no line is written for the refused entry.
        Assert.AreEqual({"STARF;", "40x;0.25", "END STARF;"}, IO.File.ReadAllLines("Setting.ini"))
    End Sub

    <Test>
    Public Sub PollenListSavedAndLoadedBack()
        Dim file As String = TempFile("leaf.txt")
        PollenForm.Show()
        Press(PollenForm.ToolBarButton5)
        ' Committing the selection is raised by hand, since setting SelectedIndex does not raise
        ' SelectionChangeCommitted.
        PollenForm.ComboBox1.SelectedIndex = 1
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(PollenForm.ComboBox1, {EventArgs.Empty})
        ' The button label follows the chosen item.
        Assert.AreEqual("气孔长", PollenForm.Button1.Text)
        PollenForm.TextBoxPollen.Text = "3.5"
        PollenForm.Button1.PerformClick()
        Press(PollenForm.ToolBarButton3)
        PollenForm.TextBoxPollen.Text = "8"
        PollenForm.Button3.PerformClick()
        Using answer As New Dialogs(path:=file)
            Press(PollenForm.ToolBarButton2)
        End Using
        ' The file is read as GB2312, so the Chinese text in it decodes; three lines are expected
        ' after saving the two entries.
        Assert.AreEqual(3, IO.File.ReadAllLines(file, Text.Encoding.GetEncoding("GB2312")).Length)

        Press(PollenForm.ToolBarButton5)
        ' Yes answers the question before loading, and file fills the open dialog.
        Using answer As New Dialogs(DialogResult.Yes, file)
            Press(PollenForm.ToolBarButton1)
        End Using
        Assert.AreEqual(2, PollenForm.ListBox1.Items.Count)
        ' After loading, the last entry's values are shown.
        Assert.AreEqual("8", PollenForm.TextBox3.Text)
        PollenForm.ListBox1.SelectedIndex = 0
        ' The first entry has no value in that box, so it shows "0".
        Assert.AreEqual({"3.5", "0"}, {PollenForm.TextBox1.Text, PollenForm.TextBox3.Text})
        PollenForm.Hide()
    End Sub

    <Test>
    Public Sub PollenRowOrValueThatIsNotANumberIsReported()
        ' The third row holds "x" where a number should be.
        Dim file As String = TempFile("pollen.txt", "header", "1" & vbTab & "3" & vbTab & "4" & vbTab & "1" & vbTab & "0", "2" & vbTab & "5" & vbTab & "6" & vbTab & "1" & vbTab & "0", "3" & vbTab & "x" & vbTab & "6" & vbTab & "1" & vbTab & "0")
        PollenForm.Show()
        Using answer As New Dialogs(DialogResult.Yes, file)
            Press(PollenForm.ToolBarButton1)
            Press(PollenForm.ToolBarButton3)
            PollenForm.TextBoxPollen.Text = ""
            PollenForm.Button1.PerformClick()
            ' One message for the bad row while loading, and others from the later steps, three in
            ' all.
            Assert.AreEqual(3, answer.Messages.Count)
        End Using
        ' All three rows are listed, the bad one included.
        Assert.AreEqual({"1", "2", "3"}, PollenForm.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        ' The value of the bad row is shown as "0".
        Assert.AreEqual("0", PollenForm.TextBox1.Text)
        PollenForm.ListBox1.SelectedIndex = 1
        Assert.AreEqual("5", PollenForm.TextBox1.Text)
        Press(PollenForm.ToolBarButton5)
        ' ToolBarButton5 puts the box back to "0".
        Assert.AreEqual("0", PollenForm.TextBox1.Text)
        PollenForm.Hide()
    End Sub

    <Test>
    Public Sub StomataDensityPerSquareMillimetre()
        ' Staff is 1 from Reset, so PicArea is in square units of the chosen scale.
        PicArea = 60000
        PollenForm.TextBox5.Text = "30"
        PollenForm.Show()
        Using answer As New Dialogs()
            StaffForm.ComboBox1.SelectedItem = "um"
            PollenForm.Button5.PerformClick()
            StaffForm.ComboBox1.SelectedItem = "mm"
            PollenForm.Button5.PerformClick()
            PollenForm.TextBox5.Text = ""
            PollenForm.Button5.PerformClick()
            ' 30 / 60000 = 0.0005 per square unit. In um that is 0.0005 × 10^6 = 500 per square
            ' millimetre; in mm it stays 0.0005. An empty count gives VB's conversion error text.
            Assert.AreEqual({"密度为: 500 个/平方毫米", "密度为: 0.0005 个/平方毫米", "Conversion from string """" to type 'Single' is not valid."}, answer.Messages)
        End Using
        PollenForm.Hide()
    End Sub
End Class
