Imports System.Reflection

''' <summary>
''' Helpers of the tests: a fresh database made as FrmMain_Load makes it, and answers to the modal
''' windows (message boxes and dialogs) that the code under test opens, given in their order.
''' </summary>
Friend Module Ui
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private ReadOnly Since As New Dictionary(Of Form, Date)
    ''' <summary>Texts of the message boxes answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private Ticker As Timer
    Private TickerThread As Threading.Thread

    ''' <summary>Closes the database, makes a new one from the template in a new folder and opens it.</summary>
    Public Function FreshDatabase() As String
        SqlRunner.CloseDatabase()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "switchwatch-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppPaths.DatabaseFile = Path.Combine(folder, "SwitchWatch.db")
        AppPaths.FileCopy(AppPaths.DatabaseFile)
        SqlRunner.OpenDatabase()
        Return folder
    End Function

    ''' <summary>Answers the next modal windows, one answer each, in order.</summary>
    Public Sub Expect(ByVal ParamArray actions() As Action(Of Form))
        If TickerThread IsNot Threading.Thread.CurrentThread Then
            Ticker = New Timer With {.Interval = 50}
            AddHandler Ticker.Tick, AddressOf Tick
            TickerThread = Threading.Thread.CurrentThread
            Ticker.Start()
        End If
        Answers.Clear()
        Messages.Clear()
        For Each action As Action(Of Form) In actions
            Answers.Enqueue(action)
        Next
    End Sub

    ''' <summary>True when every answer was used.</summary>
    Public Function AllAnswered() As Boolean
        Return Answers.Count = 0
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Nothing
        For Each open As Form In Application.OpenForms
            If open.Modal AndAlso open.Visible AndAlso Not Answered.Contains(open) Then top = open
        Next
        If top Is Nothing Then Return
        If Not Since.ContainsKey(top) Then Since(top) = Now
        If Answers.Count = 0 Then
            ' Nobody expected this window: after a while it is closed, so that a test fails instead of hanging.
            If (Now - Since(top)).TotalSeconds < 20 Then Return
            Messages.Add("unexpected: " & top.Text)
            Answered.Add(top)
            top.DialogResult = DialogResult.Cancel
            Return
        End If
        Answered.Add(top)
        Dim action As Action(Of Form) = Answers.Dequeue()
        top.BeginInvoke(action, top)
    End Sub

    ''' <summary>An answer to a message box: keeps its text and clicks the button.</summary>
    Public Function Reply(ByVal button As DialogResult) As Action(Of Form)
        Return Sub(box)
                   Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                   box.DialogResult = button
               End Sub
    End Function

    ''' <summary>Types one character into the control as a key press; True when the control took it.</summary>
    Public Function Press(ByVal box As Control, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
        Return Not e.Handled
    End Function

    ''' <summary>The texts that a list shows.</summary>
    Public Function Shown(ByVal items As IList) As String()
        Dim texts As New List(Of String)
        For Each item As Object In items
            texts.Add(item.ToString())
        Next
        Return texts.ToArray()
    End Function

    ''' <summary>The first value of the first row of a query on the open database.</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return AppPaths.Query(sql, values).ExecuteScalar()
    End Function
End Module
