''' <summary>
''' Measuring on the picture: the Length and Size tools through the mouse handlers that Form1
''' attaches, the Data box, Add New and the markers.
''' </summary>
Public Class MeasureTests
    Inherits ProgramTest

    <Test>
    Public Sub LengthToolSumsTheSegmentsInScaleUnits()
        Staff = 0.5
        Press(Toolform.ToolBarButton1)
        ' The first click starts the outline, and the move then sets lp(ln + 1), which is lp(1)
        ' while ln is 0.
        Mouse("OnMouseDown", MouseButtons.Left, 10, 10)
        Mouse("OnMouseUp", MouseButtons.Left, 10, 10)
        Mouse("OnMouseMove", MouseButtons.None, 30, 40)
        Assert.AreEqual(New Point(30, 40), lp(1))
        Mouse("OnMouseDown", MouseButtons.Left, 40, 50)
        Mouse("OnMouseUp", MouseButtons.Left, 40, 50)
        ' From (10, 10) to (40, 50) is sqrt(30² + 40²) = 50 pixels, times Staff 0.5 = 25.
        Assert.AreEqual("25", infoform.TextBox1.Text)
        ' The measured value is also copied into the pollen window's box.
        Assert.AreEqual("25", PollenForm.TextBoxPollen.Text)

        ' A right click ends the tool: its button pops up, and later moves no longer draw because
        ' operate is back to "NULL".
        Mouse("OnMouseDown", MouseButtons.Right, 40, 50)
        Mouse("OnMouseUp", MouseButtons.Right, 40, 50)
        Assert.IsFalse(Toolform.ToolBarButton1.Pushed)
        Mouse("OnMouseMove", MouseButtons.None, 60, 60)
        Assert.AreEqual("NULL", operate)
    End Sub

    <Test>
    Public Sub SizeToolMeasuresTheOutlineInImagePixels()
        Staff = 0.5
        picsize = 2
        Press(Toolform.ToolBarButton7)
        ' The clicks trace a square with sides of 40 screen pixels; at picsize 2 each screen pixel
        ' is half an image pixel.
        For Each p As Point In {New Point(0, 0), New Point(40, 0), New Point(40, 40), New Point(0, 40)}
            Mouse("OnMouseDown", MouseButtons.Left, p.X, p.Y)
            Mouse("OnMouseUp", MouseButtons.Left, p.X, p.Y)
        Next
        ' 20 by 20 image pixels, times Staff twice.
        Assert.AreEqual("100", infoform.TextBox1.Text)
    End Sub

    <Test>
    Public Sub DataBoxStoresTheValueForTheSelectedChromosome()
        infoform.Show()
        infoform.TextBox1.Text = "12.5"
        ' Button1, Button2 and Button3 store the Data box value into longarm, shortarm and suiarm
        ' of the selected chromosome.
        infoform.Button1.PerformClick()
        infoform.TextBox1.Text = "4"
        infoform.Button2.PerformClick()
        infoform.Button3.PerformClick()
        Assert.AreEqual({12.5F, 4, 4}, {longarm(1), shortarm(1), suiarm(1)})
        Assert.AreEqual({"12.5", "4", "4"}, {infoform.TextBox2.Text, infoform.TextBox3.Text, infoform.TextBox4.Text})

        ' The heading's longarm is -1, so its box shows blank.
        infoform.ListBox1.SelectedIndex = 0
        Assert.AreEqual("", infoform.TextBox2.Text)
        infoform.TextBox1.Text = "7"
        infoform.Button1.PerformClick()
        ' Storing while the heading is selected changes nothing.
        Assert.AreEqual(-1.0F, longarm(0))
        infoform.ListBox1.SelectedIndex = 1
        Assert.AreEqual("12.5", infoform.TextBox2.Text)
    End Sub

    <Test>
    Public Sub AddNewRefusedUntilTheLastChromosomeIsMeasured()
        Using answer As New Dialogs()
            Press(Toolform.ToolBarButton2)
            ' Chromosome 1 is still unmeasured (-1), so adding is refused with one message.
            Assert.AreEqual(1, answer.Messages.Count)
        End Using
        Assert.AreEqual(1, num)

        longarm(1) = 5 : shortarm(1) = 2
        Press(Toolform.ToolBarButton2)
        Assert.AreEqual(2, num)
        Assert.AreEqual(2, infoform.ListBox1.SelectedIndex)
        ' sumarm is summed over the measured arms, 5 + 2 = 7.
        Assert.AreEqual(7.0F, sumarm)

        ' Answering Yes removes the last chromosome, leaving the heading and one item in each
        ' list.
        Using answer As New Dialogs(DialogResult.Yes)
            Press(Toolform.ToolBarButton3)
        End Using
        Assert.AreEqual(1, num)
        Assert.AreEqual(2, infoform.ListBox1.Items.Count)
        Assert.AreEqual(2, Paintform.CheckedListBox1.Items.Count)
    End Sub

    <Test>
    Public Sub MarkerPlacedInImagePixelsAtAnyZoom()
        Press(Toolform.ToolBarButton4)
        Assert.AreEqual("Zoom in", Toolform.ToolBarButton4.Text)
        ' One zoom-in step multiplies picsize by 1.25.
        Assert.AreEqual(1.25F, picsize)
        Mouse("OnMouseDown", MouseButtons.Left, 50, 30)
        ' Screen (50, 30) divided by 1.25 gives image point (40, 24).
        Assert.AreEqual(New Point(40, 24), PicPoint(1))
        Press(Toolform.ToolBarButton5)
        ' Zooming out divides by 1.25 again, so a float tolerance is used.
        Assert.AreEqual(1.0F, picsize, 0.00001)
    End Sub

    <Test>
    Public Sub ShowCoordinatePutsThePointerInTheTitle()
        picsize = 2
        ' The first call turns the coordinate display on and the second turns it off; the title
        ' keeps the last text.
        Hand(Mainform, "MenuItem19_Click", Nothing, EventArgs.Empty)
        Mouse("OnMouseMove", MouseButtons.None, 100, 60)
        Hand(Mainform, "MenuItem19_Click", Nothing, EventArgs.Empty)
        ' Screen (100, 60) at picsize 2 is image point (50, 30).
        StringAssert.EndsWith("X=50  Y=30", Mainform.Text)
    End Sub
End Class
