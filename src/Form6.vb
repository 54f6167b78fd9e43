''' <summary>
''' Keeps the list of scales that the user names and removes; selecting an entry sets the shared
''' Staff from its Tag and repaints the main picture. A change of unit or number also repaints it.
''' Closing only hides the window, so Module1's StaffForm instance keeps its list.
''' </summary>
Public Class Form6
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each entry's Tag holds its units per image pixel.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' With nothing selected, Staff keeps its last value.
        If ListView1.SelectedItems.Count > 0 Then
            ' The Tag may be a Single set by Button1 or a numeric string, as the loaded entries in
            ' the tests are, and CType converts either.
            Staff = CType(ListView1.SelectedItems(0).Tag, Single)
            Mainform.Picture.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the unit list and the number box.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, NumericUpDown1.ValueChanged
        Mainform.Picture.Refresh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The value is read first, so that every entry in the list has its Tag.
            Dim value As Single = CSng(TextBox2.Text)
            ' Add returns the new item, so its Tag is set at once. An empty or non-numeric value
            ' makes CSng throw first, so no entry is added and the error text is shown.
            ListView1.Items.Add(TextBox1.Text).Tag = value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the first selected entry is removed, and nothing happens with no selection.
        If ListView1.SelectedItems.Count > 0 Then ListView1.SelectedItems(0).Remove()
    End Sub

    Private Sub Form6_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
