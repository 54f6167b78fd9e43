''' <summary>
''' The file jobs: .nuc and .txt files, File > New, the save refusal, Setting.ini and the saved plot.
''' </summary>
Public Class FileTests
    Inherits ProgramTest

    <Test>
    Public Sub NucFileWrittenAndReadBack()
        ' Every value differs from what the reset below leaves, so each assertion proves the value
        ' came from the file.
        num = 2
        times = 4
        Staff = 0.25
        StaffForm.ComboBox1.SelectedItem = "mm"
        ' Range is swapped (2, 1) so that the saved order is checked too.
        longarm(1) = 5.5 : shortarm(1) = 2 : suiarm(1) = 0 : Range(1) = 2
        longarm(2) = 3 : shortarm(2) = 1.5 : suiarm(2) = 0.5 : Range(2) = 1
        PicPoint(1) = New Point(40, 50) : PicPoint(2) = New Point(70, 80)
        Dim file As String = TempFile("saved.nuc")
        Hand(Mainform, "WriteText", file)

        ReClear()
        ' times, Staff and the unit are changed after ReClear so that reading must restore them.
        times = 2
        Staff = 1
        StaffForm.ComboBox1.SelectedItem = "um"
        Hand(Mainform, "ReadText", file)

        Assert.AreEqual(2, num)
        Assert.AreEqual(4, times)
        Assert.AreEqual(0.25F, Staff)
        Assert.AreEqual("mm", StaffForm.ComboBox1.SelectedItem)
        Assert.AreEqual({5.5F, 2, 0, 3, 1.5F, 0.5F}, {longarm(1), shortarm(1), suiarm(1), longarm(2), shortarm(2), suiarm(2)})
        Assert.AreEqual({2, 1}, {Range(1), Range(2)})
        Assert.AreEqual({New Point(40, 50), New Point(70, 80)}, {PicPoint(1), PicPoint(2)})
        ' The heading item plus one item for each of the two chromosomes.
        Assert.AreEqual(3, infoform.ListBox1.Items.Count)
    End Sub

    <Test>
    Public Sub TextRowsBetweenBeginAndEndAreReadLongArmFirst()
        ' Lines before "Begin;" and after "End;" are skipped, and the larger of each pair becomes
        ' the long arm, so "1.5;4" gives 4 and 1.5.
        Hand(Mainform, "ReadText", TempFile("arms.txt", "measured by hand", "Begin;", "1.5;4", "3;2", "End;", "2;1"))

        Assert.AreEqual(2, num)
        Assert.AreEqual({4.0F, 1.5F, 3, 2}, {longarm(1), shortarm(1), longarm(2), shortarm(2)})
        ' After reading, the last chromosome read is selected.
        Assert.AreEqual(2, infoform.ListBox1.SelectedIndex)
    End Sub

    <Test>
    Public Sub DataBlockRunningIntoAnalyseIsBadFormat()
        ' NUM promises three rows, but "Analyse;" follows after one. The reader reports the bad
        ' format and keeps that one row, with num left at 1.
        Dim file As String = TempFile("short.nuc", "Begin;", "NUM= 3;", "Data;", " 1; 5; 2; 0; 1", "Analyse;", "Coordinate;", "End;")
        Using answer As New Dialogs()
            Hand(Mainform, "ReadText", file)
            Assert.AreEqual({"Bad Format!"}, answer.Messages)
        End Using
        Assert.AreEqual(1, num)
        Assert.AreEqual(5.0F, longarm(1))
    End Sub

    <Test>
    Public Sub FileNewWithoutSavingStartsAgain()
        LoadRows("5;2", "4;1")
        PicPoint(2) = New Point(30, 30)
        ' Answering No to the save question discards the data before starting again.
        Using answer As New Dialogs(DialogResult.No)
            Hand(Mainform, "MenuItem14_Click", Nothing, EventArgs.Empty)
            Assert.AreEqual({"Save current result?"}, answer.Messages)
        End Using

        Assert.AreEqual(1, num)
        Assert.AreEqual({-1.0F, -1.0F, -1.0F}, {longarm(1), shortarm(2), longarm(2)})
        Assert.AreEqual(Point.Empty, PicPoint(2))
        ' Only the heading "No." and a fresh item for chromosome 1 remain.
        Assert.AreEqual({"No.", "1"}, infoform.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        Assert.AreEqual(2, Paintform.CheckedListBox1.Items.Count)
        Assert.AreEqual(1, infoform.ListBox1.SelectedIndex)
    End Sub

    <Test>
    Public Sub SavingRefusedWhileTheLastChromosomeIsUnmeasured()
        LoadRows("5;2")
        ' Chromosome 2 still has longarm -1 from ReClear, so it counts as unmeasured.
        num = 2
        Using answer As New Dialogs()
            Hand(Mainform, "MenuItem24_Click", Nothing, EventArgs.Empty)
            Assert.AreEqual({"Please complete the current process!"}, answer.Messages)
        End Using
    End Sub

    <Test>
    Public Sub SettingsFileMadeWhenMissingAndReadBack()
        ' Deleting the file makes LoadSet write the default one.
        IO.File.Delete("Setting.ini")
        StaffForm.ListView1.Items.Clear()
        Hand(Mainform, "LoadSet")

        Assert.AreEqual({"STARF;", "Default;1", "END STARF;"}, IO.File.ReadAllLines("Setting.ini"))
        Assert.AreEqual(1, StaffForm.ListView1.Items.Count)
        Assert.AreEqual("Default", StaffForm.ListView1.Items(0).Text)
        ' The loaded Tag is the string "1", not a Single.
        Assert.AreEqual("1", StaffForm.ListView1.Items(0).Tag)
    End Sub

    <Test>
    Public Sub PlotSavedInTheChosenFileType()
        LoadRows("5;2", "4;1")
        Paintform.Show()
        ' DoEvents lets the newly shown window handle its pending messages before the plot is
        ' saved.
        Application.DoEvents()
        Dim file As String = TempFile("plot.jpg")
        ' type 1 picks the second file type in the save dialog, and the assertion below expects it
        ' to be JPEG.
        Using answer As New Dialogs(path:=file, type:=1)
            Hand(Paintform, "MenuItem8_Click", Nothing, EventArgs.Empty)
        End Using
        Paintform.Hide()
        ' FF D8 is the JPEG start-of-image marker.
        Assert.AreEqual({&HFF, &HD8}, IO.File.ReadAllBytes(file).Take(2).ToArray())
        Using saved As New Bitmap(file)
            ' The top-right pixel is expected to be close to white.
            Assert.Greater(saved.GetPixel(saved.Width - 1, 0).R, 250)
        End Using
    End Sub
End Class
