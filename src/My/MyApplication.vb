Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main window is Module1's Mainform, the instance that the other windows use.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Nuc_Type.Module1.Mainform
        End Sub

    End Class

End Namespace
