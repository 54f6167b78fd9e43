''' <summary>
''' Saves the typed name and code as user settings and hides; closing also only hides, so Regform
''' stays reusable.
''' </summary>
Public Class Form8
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Stores the name and code where Form1.JudgeReg reads them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SaveSetting writes under the current user's VB and VBA program settings, in section
        ' "regist".
        SaveSetting("NucType", "regist", "user", TextBox1.Text)
        SaveSetting("NucType", "regist", "code", TextBox2.Text)
        Me.Hide()
    End Sub

    Private Sub Form8_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
