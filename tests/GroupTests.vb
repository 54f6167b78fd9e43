''' <summary>
''' Grouping into a karyotype: Analyse1 with Analyse2, xAnaly and ReRange, and the table that info
''' writes into the Group window.
''' </summary>
Public Class GroupTests
    Inherits ProgramTest

    ''' <summary>Groups as Tool box > Group does, after its ploidy question.</summary>
    Private Shared Sub Group(ByVal ploidy As Integer)
        ' Range starts in number order, so each test groups from the same starting point.
        For j As Integer = 0 To 255
            Range(j) = j
        Next
        times = ploidy
        Analyse1(1)
        info()
    End Sub

    Private Shared Function Members(ByVal first As Integer, ByVal count As Integer) As Integer()
        ' Sorted, so a group is compared by its members and not by their order.
        Return Enumerable.Range(first, count).Select(Function(p) Range(p)).OrderBy(Function(c) c).ToArray()
    End Function

    Private Shared Function TableRow(ByVal position As Integer) As String()
        Return Rangeform.RichTextBox1.Lines(position).Split(vbTab)
    End Function

    <Test>
    Public Sub PairsAreMeasuredFromTheirFirstChromosome()
        LoadRows("5.0;2.6", "5.1;2.6", "3.5;1.3", "3.6;1.3")
        Group(2)
        Assert.AreEqual({1, 2}, Members(1, 2))
        Assert.AreEqual({3, 4}, Members(3, 2))
        ' Group number is (position - 1) \ times + 1: position 2 gives 1 \ 2 + 1 = 1, and position
        ' 3 gives 2 \ 2 + 1 = 2.
        Assert.AreEqual("1", TableRow(2)(0))
        Assert.AreEqual("2", TableRow(3)(0))
    End Sub

    <Test>
    Public Sub SatelliteAndBChromosomesGoLast()
        LoadRows("3.6;1.3", "5.0;2.6", "6;3", "3.5;1.3", "5.1;2.6", "4;2")
        suiarm(3) = 1
        ' Item 0 is the heading, so index 6 is chromosome 6; its check marks it as B.
        Paintform.CheckedListBox1.SetItemChecked(6, True)
        Group(2)
        Assert.AreEqual({2, 5}, Members(1, 2))
        Assert.AreEqual({1, 4}, Members(3, 2))
        ' Chromosome 3 has a non-zero suiarm, so it is listed as Sat after the ordinary groups.
        Assert.AreEqual({"Sat", "3"}, TableRow(5).Take(2).ToArray())
        Assert.AreEqual({"B", "6"}, TableRow(6).Take(2).ToArray())
    End Sub

    <Test>
    Public Sub PloidyFourSplitMendedBetweenNeighbouringGroups()
        ' Grown from chromosome 1 alone, the first four would be 1, 3, 6 and 7.
        LoadRows("3.3;2.4", "3.7;1.1", "7.0;2.7", "5.9;1.6", "8.0;3.6", "2.7;2.0", "6.3;3.1", "7.6;2.3")
        Group(4)
        Assert.AreEqual({2, 3, 4, 8}, Members(1, 4))
        Assert.AreEqual({1, 5, 6, 7}, Members(5, 4))
    End Sub

    <Test>
    Public Sub CountNotDividingByThePloidyIsNotGrouped()
        ' Three chromosomes cannot form pairs.
        LoadRows("5;2", "4;1", "3;1")
        Using answer As New Dialogs()
            Group(2)
            Assert.AreEqual({"Errors! Please check b chromosomes and Satellites"}, answer.Messages)
        End Using
        ' A refused grouping leaves Range in number order.
        Assert.AreEqual({1, 2, 3}, {Range(1), Range(2), Range(3)})
    End Sub

    <Test>
    Public Sub GroupsOrderedLongestFirstWithTheRestInPlace()
        LoadRows("2;1", "2;1", "5;2", "4;2", "9;1", "1;1")
        ' groups = (6 - 1 - 1) \ 2 = 2. Pair 1-2 sums to 6 and pair 3-4 to 13, so 3 and 4 move
        ' first, and positions 5 and 6 are left alone.
        num = 6 : times = 2 : bchrom = 1 : suichrom = 1
        ReRange()
        Assert.AreEqual({3, 4, 1, 2, 5, 6}, Enumerable.Range(1, 6).Select(Function(p) Range(p)).ToArray())
    End Sub

    <Test>
    Public Sub TypeFollowsTheArmRatio()
        ' With times 1, each chromosome is its own group. Ratios l / (s + 0.001): 10 gives 0.9999
        ' and type M; 17 gives 1.6998, still m; 17.1 gives 1.7098 and sm; 30 gives 2.9997 and sm;
        ' 70 gives 6.9993 and st; 70.1 gives 7.009 and t. Short arm 0 gives T.
        LoadRows("10;10", "10.1;10", "17;10", "17.1;10", "30;10", "30.1;10", "70;10", "70.1;10", "4;0")
        times = 1
        info()
        Assert.AreEqual({"M", "m", "m", "sm", "sm", "st", "st", "t", "T"}, Enumerable.Range(1, 9).Select(Function(p) TableRow(p).Last()).ToArray())
    End Sub
End Class
