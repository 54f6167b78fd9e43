''' <summary>
''' Orders the shared Range array. Analyse1 puts entries checked in the list (B chromosomes) last
''' and entries with nonzero suiarm just before them. It groups the rest, times at a time, by
''' nearest neighbours in a plane of relative length and scaled long/short arm ratio. It then
''' repeats Analyse2 (times 2) or xAnaly (times 4) until Range stops changing, and calls ReRange.
''' num holds only the grouped count during this work.
''' </summary>
Module Module2
    ''' <summary>
    ''' On a tie, both min and max return s1.
    ''' </summary>
    Public Function min(ByVal s1 As Single, ByVal s2 As Single) As Single
        If s1 > s2 Then
            Return s2
        End If
        Return s1
    End Function
    Public Function max(ByVal s1 As Single, ByVal s2 As Single) As Single
        If s1 < s2 Then
            Return s2
        End If
        Return s1
    End Function

    Public Sub Analyse2(ByVal chromnum As Integer)

        If chromnum > 4 Then
            Dim id(5), j, k As Integer
            Dim ID_p(5), ID_mod(5), ID_len(5) As Single
            Dim id_i(4) As Single
            Dim id_order(5) As Integer
            ' Windows of four positions advance by two and overlap; for chromnum 10 they cover
            ' 1-4, 3-6, 5-8 and 7-10.
            For k = 1 To CInt(chromnum / 2 - 1)
                For j = 1 To 4
                    id(j) = Range((k - 1) * 2 + j)
                    ID_p(j) = (k - 1) * 2 + j
                    ' Adding 0.001 keeps the ratio finite when a short arm is zero.
                    ID_mod(j) = (Module1.longarm(id(j)) / (Module1.shortarm(id(j)) + 0.001)) / Module1.summod * Paintform.TrackBar2.Value / Paintform.TrackBar1.Value
                    ID_len(j) = (Module1.longarm(id(j)) + Module1.shortarm(id(j))) / Module1.sumarm
                    id_order(j) = j
                Next j
                id_i(1) = Math.Pow((ID_mod(1) - ID_mod(2)) ^ 2 + (ID_len(1) - ID_len(2)) ^ 2, 0.5) + Math.Pow((ID_mod(3) - ID_mod(4)) ^ 2 + (ID_len(3) - ID_len(4)) ^ 2, 0.5) ' 1-2, 3-4
                id_i(2) = Math.Pow((ID_mod(1) - ID_mod(3)) ^ 2 + (ID_len(1) - ID_len(3)) ^ 2, 0.5) + Math.Pow((ID_mod(2) - ID_mod(4)) ^ 2 + (ID_len(2) - ID_len(4)) ^ 2, 0.5) ' 1-3, 2-4
                id_i(3) = Math.Pow((ID_mod(1) - ID_mod(4)) ^ 2 + (ID_len(1) - ID_len(4)) ^ 2, 0.5) + Math.Pow((ID_mod(2) - ID_mod(3)) ^ 2 + (ID_len(2) - ID_len(3)) ^ 2, 0.5) ' 1-4, 2-3

                ' Sorts slots 1 to 3 by summed distance, so id_order(1) names the pairing with the
                ' smallest total; pairing 1 needs no move.
                Array.Sort(id_i, id_order, 1, 3)
                If id_order(1) = 2 Then
                    ' Pairing 2 won, so swapping positions 2 and 3 makes 1 and 3 neighbours.
                    Range(ID_p(3)) = id(2)
                    Range(ID_p(2)) = id(3)
                End If
                If id_order(1) = 3 Then
                    ' Pairing 3 won, so swapping positions 2 and 4 puts 1 beside 4 and 3 beside 2.
                    Range(ID_p(4)) = id(2)
                    Range(ID_p(2)) = id(4)
                End If
            Next k
        End If

    End Sub
    Public Sub Analyse1(ByVal Firstid As Integer)
        Dim range1(256) As Integer
        ' Arrays get num+1 slots because indexing starts at 1.
        Dim ID_p(num + 1), id_p1(), temp(), dist(), id_ser(), sat_id(), sat_len() As Single
        Dim id_se(), id_p3() As Integer
        ReDim id_p1(num + 1), temp(num + 1), id_se(num + 1), dist(num + 1), id_ser(num + 1), id_p3(num + 1), sat_id(num + 1), sat_len(num + 1)
        bchrom = 0
        suichrom = 0
        For i As Integer = 1 To num

            If Paintform.CheckedListBox1.GetItemChecked(i) = False Then  ' Unchecked == not b chromosome
                If suiarm(i) = 0 Then     'not satellite chromosomes
                    ' Subtracting the entries skipped so far gives a gap-free index among normal
                    ' chromosomes.
                    Dim j As Integer = i - bchrom - suichrom 'NO suiChrom and bchrom
                    ID_p(j) = (longarm(i) + shortarm(i)) / sumarm
                    id_p1(j) = longarm(i) / (shortarm(i) + 0.001) / Module1.summod * Paintform.TrackBar2.Value / Paintform.TrackBar1.Value 'Scale
                    temp(j) = Math.Pow(ID_p(j) ^ 2 + id_p1(j) ^ 2, 0.5)
                    id_se(j) = ID(i)
                    id_p3(j) = ID(i)
                    ' id_ser is never sorted and maps compact index to ID; id_se and id_p3 are
                    ' copies that get sorted.
                    id_ser(j) = ID(i)
                Else
                    suichrom = suichrom + 1
                    sat_id(suichrom) = ID(i)
                    sat_len(suichrom) = Math.Pow((longarm(i) / (shortarm(i) + 0.001) / Module1.summod * Paintform.TrackBar2.Value / Paintform.TrackBar1.Value) ^ 2 + ((longarm(i) + shortarm(i)) / sumarm) ^ 2, 0.5)
                End If
            Else ' b chromosome==checked
                ' Checked entries fill Range from the last position backward.
                Range(num - bchrom) = i
                bchrom += 1
            End If
        Next i

        If suichrom > 0 Then    'Satellite chromsomes analysis
            ' Sorted ascending, then placed backward from just before the B block, so the smallest
            ' magnitude lands nearest it.
            Array.Sort(sat_len, sat_id, 1, suichrom)
            For j As Integer = 1 To suichrom
                Range(num - bchrom - j + 1) = sat_id(j)
            Next
        End If
        ' If the normal count does not divide into groups of times, only the message runs.
        If (num - bchrom - suichrom) Mod times <> 0 Then
            MsgBox("Errors! Please check b chromosomes and Satellites")
        Else
            num = num - bchrom - suichrom

            For t As Integer = 1 To CInt(num / times)
                Array.Sort(temp, id_se, 1, num, upper)
                ' The sorted span equals the count still ungrouped; id_se(1) becomes the seed of
                ' group t.
                Array.Sort(temp, id_se, 1, (num - (t - 1) * times))
                Dim bSeq As Integer
                bSeq = id_se(1)
                Range(1 + (t - 1) * times) = bSeq
                Dim i, j As Integer
                i = 0
                Do
                    i += 1
                Loop While id_ser(i) <> bSeq
                ' The seed's compact index, found by scanning id_ser for its ID.
                bSeq = i
                i = 0

                For j = 1 To num
                    If ID_p(j) = 0 Then
                        dist(j) = 0
                    Else
                        dist(j) = Math.Pow((ID_p(bSeq) - ID_p(j)) ^ 2 + (id_p1(bSeq) - id_p1(j)) ^ 2, 0.5)
                    End If
                Next j
                ' The first chromosome is marked only now, so the distances are measured from it.
                ID_p(bSeq) = 0

                ' After the ascending sort, position 1 holds the seed, so this marks it used.
                temp(1) = 0
                ' Grouped entries and the seed have distance 0 and sort first. For times 2 and t 3
                ' that is five zeros, so the partner sits at position 6.
                Array.Sort(dist, id_p3, 1, num)
                Array.Sort(id_se, temp, 1, num)
                For l As Integer = 2 To times
                    bSeq = id_p3((t - 1) * times + l)

                    Range(l + (t - 1) * times) = bSeq

                    Do
                        i += 1
                    Loop While id_ser(i) <> bSeq
                    bSeq = i
                    i = 0
                    ' Marks the member grouped, so later seeds and distances skip it.
                    temp(bSeq) = 0
                    ID_p(bSeq) = 0
                Next
                For i = 1 To num
                    ' The distance sort permuted id_p3, so compact order is restored.
                    id_p3(i) = id_ser(i)
                Next


            Next t

            If times = 2 Then
                ' Repeats the window pass until a run leaves Range unchanged.
                Do
                    range1 = Range.Clone()
                    Analyse2(num)
                Loop Until range1.SequenceEqual(Range)
            End If

            If times = 4 Then
                Do
                    range1 = Range.Clone()
                    xAnaly()
                Loop Until range1.SequenceEqual(Range)
            End If
            num = num + bchrom + suichrom


            ReRange()
        End If
    End Sub

End Module
