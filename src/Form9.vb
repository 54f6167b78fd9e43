''' <summary>
''' Closing this window only hides it, so Module1's single Aboutform instance can be shown again.
''' </summary>
Public Class Form9
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub Form9_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
