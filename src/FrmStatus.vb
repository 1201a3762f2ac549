' Shows a progress window while switch status loads for the chosen group. On load it sizes the
' progress bar to the group's switch count and starts two background workers: one runs
' AppPaths.LoadStatus, the other polls the session and port counts every 100 ms and pushes them to
' the bar and labels through the marshalling setters. A timer restores the cursor and closes the
' form once the bar is full. Group must be set before the form is shown.
Imports System.Threading

Public Class FrmStatus

#Region "Class Members"
    Public Delegate Sub BarValueSetter(ByVal Value As Integer)
    Public Delegate Sub SwitchesTextSetter(ByVal LabelText As String)
    Public Delegate Sub PortsTextSetter(ByVal LabelText As String)

    Private SwitchGroup As ComboItem
    Private Sizeable As Boolean = True
    Private SaveCursor As Cursor
    Private LoaderThread As Thread
    Private PortCount As Integer = 1
#End Region

#Region "Methods"

#Region "Constructors and Form Load Methods"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Kept so the timer tick can put the original cursor back before closing.
        SaveCursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        ' SwitchGroup is only assigned through Group, so it must be set before Load runs; a value
        ' of 1 gives the "all" caption, and any other value uses the group's key.
        If SwitchGroup.Value = 1 Then
            Me.Text = "Loading all..."
        Else
            Me.Text = "Loading " & SwitchGroup.Key & "..."
        End If
        Me.PBarSwitchStatus.Maximum = AppPaths.GetNumberSwitches(SwitchGroup.Value)
        Me.PBarSwitchStatus.Value = 0
        BgWkrStatus.RunWorkerAsync()
        BgWkrCollector.RunWorkerAsync()
    End Sub

    Private Sub TmrStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrStatus.Tick
        ' With a maximum of 12, the form closes on the first tick after the bar reaches 12.
        If Me.PBarSwitchStatus.Value = Me.PBarSwitchStatus.Maximum Then
            Me.Cursor = SaveCursor
            Me.Close()
        End If
    End Sub

#End Region 'Constructors and Form Load Methods

#Region "Threading"

    Public Sub SafeSetLabelSwitchesText(ByVal LabelText As String)
        ' Off the UI thread, Invoke re-runs this method on the UI thread and blocks until it
        ' returns; that second call takes the Else branch.
        If Me.LblSwitches.InvokeRequired Then
            Dim DelegateObj As New SwitchesTextSetter(AddressOf Me.SafeSetLabelSwitchesText)
            Me.LblSwitches.Invoke(DelegateObj, New Object() {LabelText})
        Else
            Me.LblSwitches.Text = LabelText
        End If
    End Sub

    Public Sub SafeSetLabelPortsText(ByVal LabelText As String)
        If Me.LblPorts.InvokeRequired Then
            Dim DelegateObj As New PortsTextSetter(AddressOf Me.SafeSetLabelPortsText)
            Me.LblPorts.Invoke(DelegateObj, New Object() {LabelText})
        Else
            Me.LblPorts.Text = LabelText
        End If
    End Sub

    Public Sub SafeSetBarValue(ByVal Value As Integer)
        If Me.PBarSwitchStatus.InvokeRequired Then
            Dim DelegateObj As New BarValueSetter(AddressOf Me.SafeSetBarValue)
            Me.PBarSwitchStatus.Invoke(DelegateObj, New Object() {Value})
        Else
            Me.PBarSwitchStatus.Value = Value
        End If
    End Sub

#End Region 'Threading

#End Region 'Methods

#Region "Properties"

    Public Property Group() As ComboItem
        Get
            Return SwitchGroup
        End Get
        Set(ByVal Value As ComboItem)
            SwitchGroup = Value
        End Set
    End Property

#End Region 'Properties

    Private Sub BgWkrStatus_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgWkrStatus.DoWork
        ' The bar tracks the telnet session count, so the loop ends only when that count equals
        ' the switch count taken at load.
        While Not (Me.PBarSwitchStatus.Value = Me.PBarSwitchStatus.Maximum)
            SafeSetBarValue(TelnetSession.GetSessionCount())
            SafeSetLabelSwitchesText("Loading switches: " + CStr(TelnetSession.GetSessionCount()) + "/" + CStr(Me.PBarSwitchStatus.Maximum))
            ' The port total is shown against a fixed 30.
            SafeSetLabelPortsText("Loading ports: " + CStr(AppPaths.GetPortCount()) + "/30")
            System.Threading.Thread.Sleep(100)
        End While
    End Sub

    Private Sub BgWkrCollector_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgWkrCollector.DoWork
        ' Runs the load off the UI thread, and the status worker watches its progress through the
        ' session and port counts.
        AppPaths.LoadStatus(SwitchGroup.Value)
    End Sub
End Class
