Public Class Form3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Item 0 is the heading; item i shows chromosome i's stored values, blank while not measured.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim i As Integer = ListBox1.SelectedIndex
        If i >= 0 Then
            TextBox2.Text = IIf(longarm(i) = -1, "", longarm(i))
            TextBox3.Text = IIf(shortarm(i) = -1, "", shortarm(i))
            TextBox4.Text = suiarm(i)
        End If
    End Sub

    ''' <summary>
    ''' Stores the measured value into arm for the selected chromosome and shows it in box. The
    ''' heading stores nothing.
    ''' </summary>
    Private Sub StoreValue(ByVal arm() As Single, ByVal box As TextBox)
        Try
            If ListBox1.SelectedIndex > 0 Then
                arm(ListBox1.SelectedIndex) = CSng(TextBox1.Text)
                box.Text = TextBox1.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        StoreValue(longarm, TextBox2)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StoreValue(shortarm, TextBox3)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        StoreValue(suiarm, TextBox4)
    End Sub

    Private Sub Form3_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
