Imports System.Reflection

<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Starts the program's main window once, as the program does, in a folder of its own so that
''' Setting.ini is written there.
''' </summary>
<SetUpFixture>
Public Class Start
    Public Shared Folder As String

    <OneTimeSetUp>
    Public Sub ShowMainWindow()
        Folder = Path.Combine(Path.GetTempPath(), "nuctype-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        Mainform.Show()
        Application.DoEvents()
    End Sub
End Class

''' <summary>
''' What each test starts from: the state File > New leaves, at zoom 1 with one unit per pixel.
''' </summary>
Public MustInherit Class ProgramTest
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    <SetUp>
    Public Sub Reset()
        ReClear()
        infoform.ListBox1.Items.Add("1")
        infoform.ListBox1.SelectedIndex = 1
        Paintform.CheckedListBox1.Items.Add("1")
        StaffForm.ComboBox1.SelectedIndex = 0
        picsize = 1
        Staff = 1
        times = 2
        operate = "NULL"
        Init()
    End Sub

    ''' <summary>Calls a private method of a window, such as Form1's ReadText.</summary>
    Protected Shared Function Hand(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Hidden).Invoke(target, args)
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(name, Hidden).Invoke(target, {args})
    End Sub

    Protected Shared Sub Mouse(ByVal name As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Raise(Mainform.Picture, name, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>Presses a tool bar button as a click does.</summary>
    Protected Shared Sub Press(ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Hidden).Invoke(button.Parent, {New ToolBarButtonClickEventArgs(button)})
    End Sub

    Protected Shared Function TempFile(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file As String = Path.Combine(Start.Folder, name)
        If lines.Length > 0 Then IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' Loads "long;short" rows through ReadText and sums the arms as the program does after it.
    ''' </summary>
    Protected Shared Sub LoadRows(ByVal ParamArray rows() As String)
        Hand(Mainform, "ReadText", TempFile("rows.txt", {"Begin;"}.Concat(rows).Concat({"End;"}).ToArray()))
        sumarm = 0
        summod = 0
        For i As Integer = 1 To num
            sumarm += longarm(i) + shortarm(i)
            If shortarm(i) > 0.1 Then summod += longarm(i) / shortarm(i)
        Next
    End Sub
End Class

''' <summary>
''' Answers the dialogs that the code under test opens: a message box with answer, whose text is
''' kept in Messages, and a file dialog with path, of the file type at index type when one is given.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private ReadOnly path As String
    Private ReadOnly type As Integer
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal path As String = Nothing, Optional ByVal type As Integer = -1)
        Me.answer = answer
        Me.path = path
        Me.type = type
        timer.Start()
    End Sub

    Private Sub Answer_Dialogs(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                    f.DialogResult = answer
                Case "DialogForm"
                    Dim controls = f.Controls.Cast(Of Control)()
                    controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                    If type >= 0 Then controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = type
                    controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
