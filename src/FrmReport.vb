''' <summary>
''' Edits a report template: seven measures (idle, reliability, TX load, RX load, input errors,
''' output errors and collisions), each with a check box, a drop-down and a number, plus report and
''' CSV options, all kept as named string settings through AppPaths. FrmReport_Load reads every
''' setting back into the controls, and the CheckedChanged handlers enable each measure's controls
''' and the three logical drop-downs that join pairs of measures. Save and Cancel only set
''' SureToClose and call Close, so FormClosing decides whether to write, prompt or refuse. The Idle,
''' Reliability, TX and RX numeric boxes share one guard: KeyDown and MouseUp record a last good
''' value, and KeyUp and ValueChanged put it back when the limit is passed.
''' </summary>
Public Class FrmReport

#Region "Public Functionality"
    ''' <summary>
    ''' Selects the FormClosing path: True means prompt and close without writing, False means try
    ''' to save. It starts True, so closing from the title bar acts like Cancel. Only Cancel sets it
    ''' back to True, so after a refused Save any later close repeats the same seven-box check.
    ''' </summary>
    Private SureToClose As Boolean = True
    ''' <summary>
    ''' One field for each of the Idle, Reliability, TX and RX boxes. A restore writes back the
    ''' value that its own box was loaded with or last recorded on KeyDown or MouseUp.
    ''' </summary>
    Private IdleEditing, ReliabilityEditing, TXEditing, RXEditing As Integer
    ''' <summary>
    ''' Only builds the designer controls; no setting is read until FrmReport_Load runs.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Save and Cancel both arrive here through Close, and any other close arrives with whatever
    ''' SureToClose last held.
    ''' </summary>
    Private Sub FrmReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This check runs before the Save/Cancel branch. When Save finds none of the seven measure
        ' boxes checked, the close is cancelled; Cancel saves nothing, so it may close.
        If Not SureToClose And Not (ChkBxIdle.Checked Or ChkBxReliability.Checked Or ChkBxTXLoad.Checked Or ChkBxRXLoad.Checked Or _
                ChkBxIPError.Checked Or ChkBxOPError.Checked Or ChkBxCollision.Checked) Then
            MsgBox("Error loading report formating, some data was not saved. Previous report formating will be loaded." & vbCrLf & _
                   "If this problem persists, please, contact ValriTec Ltd.", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            ' Cancelling the close keeps every edit on screen, so the user can tick a measure and
            ' press Save again.
            e.Cancel = True
            Exit Sub
        End If
        If SureToClose Then
            ' Yes lets the form close with nothing written, so the stored template keeps its
            ' earlier values. No keeps the form open.
            Dim Answer As MsgBoxResult = MsgBox("Save Report template, pressed OK on Configure report window?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1)
            If Answer = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' Each control is written as text under its own key. A check box becomes the text of a
            ' Boolean, and a numeric box the text of its decimal Value. FrmReport_Load reads the
            ' same keys back with CBool and CDec, so a key renamed here must be renamed there as
            ' well.
            AppPaths.SetValue("Report-CheckBoxIdle", CStr(ChkBxIdle.Checked))
            AppPaths.SetValue("Report-CBxIdle", CStr(CBxIdle.SelectedItem))
            AppPaths.SetValue("Report-NUDIdle", CStr(NUDIdle.Value))
            AppPaths.SetValue("Report-CheckBoxIdleRep", CStr(ChkBxIdleRep.Checked))
            AppPaths.SetValue("Report-ChkBxReliability", CStr(ChkBxReliability.Checked))
            AppPaths.SetValue("Report-CBxReliability", CStr(CBxReliability.SelectedItem))
            AppPaths.SetValue("Report-NUDReliability", CStr(NUDReliability.Value))
            AppPaths.SetValue("Report-ChkBxTXLoad", CStr(ChkBxTXLoad.Checked))
            ' The TX drop-down is stored under Report-CBxLoad, and Load reads that same key for
            ' CBxTXLoad.
            AppPaths.SetValue("Report-CBxLoad", CStr(CBxTXLoad.SelectedItem))
            AppPaths.SetValue("Report-NUDTXLoad", CStr(NUDTXLoad.Value))
            AppPaths.SetValue("Report-ChkBxRXLoad", CStr(ChkBxRXLoad.Checked))
            AppPaths.SetValue("Report-CBxRXLoad", CStr(CBxRXLoad.SelectedItem))
            AppPaths.SetValue("Report-NUDRXLoad", CStr(NUDRXLoad.Value))
            ' The logical drop-downs are saved even while disabled, so a join choice survives
            ' while one of its measures is switched off.
            AppPaths.SetValue("Report-FirstChkBxLogical", CStr(CBxLOG_Rel_TX.SelectedItem))
            AppPaths.SetValue("Report-SecondChkBxLogical", CStr(CBxLOG_TX_RX.SelectedItem))
            AppPaths.SetValue("Report-ChkBxRelRep", CStr(ChkBxRelRep.Checked))
            AppPaths.SetValue("Report-ChkBxIPError", CStr(ChkBxIPError.Checked))
            AppPaths.SetValue("Report-CBxIPError", CStr(CBxIPError.SelectedItem))
            AppPaths.SetValue("Report-NUDIPError", CStr(NUDIPError.Value))
            ' This key comes from StringResources.GetString. Load calls it with the same argument,
            ' which keeps the write and the read on one key.
            AppPaths.SetValue(StringResources.GetString(-1148905382), CStr(ChkBxOPError.Checked))
            AppPaths.SetValue("Report-CBxOPError", CStr(CBxOPError.SelectedItem))
            AppPaths.SetValue("Report-NUDOPError", CStr(NUDOPError.Value))
            AppPaths.SetValue("Report-ClxBxThirdChkBxLogical", CStr(CBxLOG_IP_OP.SelectedItem))
            AppPaths.SetValue("Report-ChkBxErrRep", CStr(ChkBxErrRep.Checked))
            AppPaths.SetValue("Report-ChkBxCollision", CStr(ChkBxCollision.Checked))
            ' The collision drop-down goes under Report-CBxPOE, and Load reads it back into
            ' CBxCollision.
            AppPaths.SetValue("Report-CBxPOE", CStr(CBxCollision.SelectedItem))
            ' Both of these keys also come from StringResources.GetString, with the same arguments
            ' that Load uses.
            AppPaths.SetValue(StringResources.GetString(-1148905217), CStr(NUDCollision.Value))
            AppPaths.SetValue(StringResources.GetString(-1148905239), CStr(ChkBxCollisionRep.Checked))
            ' ChkBxPOERep has its own key, separate from ChkBxCollisionRep, and is restored
            ' separately in Load.
            AppPaths.SetValue("Report-ChkBxPOERep", CStr(ChkBxPOERep.Checked))
            AppPaths.SetValue("Report-ChkBxExportCSV", CStr(ChkBxExCSV.Checked))
        End If
    End Sub

    ''' <summary>
    ''' Idle is not one side of any logical pair, so only its own four controls follow the box.
    ''' </summary>
    Private Sub IdleChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxIdle.CheckedChanged
        LblIdle.Enabled = ChkBxIdle.Checked
        CBxIdle.Enabled = ChkBxIdle.Checked
        NUDIdle.Enabled = ChkBxIdle.Checked
        LblIdleUnit.Enabled = ChkBxIdle.Checked
    End Sub

    ''' <summary>
    ''' Collision belongs to no logical pair either, so no logical drop-down changes here.
    ''' </summary>
    Private Sub CollisionChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxCollision.CheckedChanged
        LblCollision.Enabled = ChkBxCollision.Checked
        CBxCollision.Enabled = ChkBxCollision.Checked
        NUDCollision.Enabled = ChkBxCollision.Checked
    End Sub

    ''' <summary>
    ''' Reliability feeds both the Rel/TX and the TX/RX join, so both logical drop-downs are
    ''' recomputed along with its own controls.
    ''' </summary>
    Private Sub RelChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxReliability.CheckedChanged
        LblReliability.Enabled = ChkBxReliability.Checked
        CBxReliability.Enabled = ChkBxReliability.Checked
        LblReliability.Enabled = ChkBxReliability.Checked
        NUDReliability.Enabled = ChkBxReliability.Checked
        ' Rel/TX needs both measures on. TX/RX needs RX plus at least one of Reliability or TX.
        ' Example: Reliability on, TX off, RX on gives Rel/TX disabled and TX/RX enabled.
        CBxLOG_Rel_TX.Enabled = ChkBxReliability.Checked And ChkBxTXLoad.Checked
        CBxLOG_TX_RX.Enabled = (ChkBxReliability.Checked Or ChkBxTXLoad.Checked) And ChkBxRXLoad.Checked
    End Sub

    ''' <summary>
    ''' The same two join formulas appear in all three handlers, so the join boxes end in the same
    ''' state whichever of the three boxes changed last.
    ''' </summary>
    Private Sub TXChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxTXLoad.CheckedChanged
        LblTXLoad.Enabled = ChkBxTXLoad.Checked
        CBxTXLoad.Enabled = ChkBxTXLoad.Checked
        LblTXLoad.Enabled = ChkBxTXLoad.Checked
        NUDTXLoad.Enabled = ChkBxTXLoad.Checked
        CBxLOG_Rel_TX.Enabled = ChkBxReliability.Checked And ChkBxTXLoad.Checked
        CBxLOG_TX_RX.Enabled = (ChkBxReliability.Checked Or ChkBxTXLoad.Checked) And ChkBxRXLoad.Checked
    End Sub

    ''' <summary>
    ''' RX only enters the TX/RX join, but both formulas are rerun to match the other two handlers.
    ''' </summary>
    Private Sub RXChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxRXLoad.CheckedChanged
        LblRXLoad.Enabled = ChkBxRXLoad.Checked
        CBxRXLoad.Enabled = ChkBxRXLoad.Checked
        LblRXLoad.Enabled = ChkBxRXLoad.Checked
        NUDRXLoad.Enabled = ChkBxRXLoad.Checked
        CBxLOG_Rel_TX.Enabled = ChkBxReliability.Checked And ChkBxTXLoad.Checked
        CBxLOG_TX_RX.Enabled = (ChkBxReliability.Checked Or ChkBxTXLoad.Checked) And ChkBxRXLoad.Checked
    End Sub

    ''' <summary>
    ''' The IP/OP join is enabled only while both error boxes are checked. Example: OP on and IP off
    ''' leaves it disabled.
    ''' </summary>
    Private Sub OPChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxOPError.CheckedChanged
        LblOPError.Enabled = ChkBxOPError.Checked
        CBxOPError.Enabled = ChkBxOPError.Checked
        LblOPError.Enabled = ChkBxOPError.Checked
        NUDOPError.Enabled = ChkBxOPError.Checked
        CBxLOG_IP_OP.Enabled = ChkBxIPError.Checked And ChkBxOPError.Checked
    End Sub

    ''' <summary>
    ''' Mirrors OPChkBxChanged, so either error box alone cannot enable the IP/OP join.
    ''' </summary>
    Private Sub IPChkBxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxIPError.CheckedChanged
        LblIPError.Enabled = ChkBxIPError.Checked
        CBxIPError.Enabled = ChkBxIPError.Checked
        LblIPError.Enabled = ChkBxIPError.Checked
        NUDIPError.Enabled = ChkBxIPError.Checked
        CBxLOG_IP_OP.Enabled = ChkBxIPError.Checked And ChkBxOPError.Checked
    End Sub

#End Region
    ''' <summary>
    ''' Marks the close as a Cancel, so FormClosing asks before discarding the edits.
    ''' </summary>
    Private Sub EndEditing(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SureToClose = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the close as a Save. FormClosing then either writes every setting or refuses when no
    ''' measure is ticked. The handler has no parameters, which Visual Basic accepts for a Handles
    ''' clause.
    ''' </summary>
    Private Sub BtnSave_Click() Handles BtnSave.Click
        SureToClose = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after the key has taken effect. If the value is now over 999, it writes back the value
    ''' KeyDown recorded just before, then warns. That write raises ValueChanged, but the restored
    ''' value is already within the limit, so no second warning follows.
    ''' </summary>
    Private Sub NUDIdle_KeyUp(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles NUDIdle.KeyUp
        If NUDIdle.Value > 999 Then
            NUDIdle.Value = IdleEditing
            MsgBox("Maximum value in this place could be 999!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
        End If
    End Sub

    ''' <summary>
    ''' Fires before the key changes the value, so the value saved here is what KeyUp or
    ''' ValueChanged falls back to. Convert.ToInt32 rounds any fraction to a whole number.
    ''' </summary>
    Private Sub NUDIdle_KeyDown(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles NUDIdle.KeyDown
        ' *** THIS WORKAROUND WILL COPE WITH USER USING CURSOR KEYS TO ***
        ' 1. PUT VALUE ABOVE MAXIMUM
        ' 2. PUT VALUE BELOW MINIMUM
        ' 3. PUT VALUE CONTAINING ILLEGAL CHARACTER
        ' CODE ADDED TO RECORD LAST KNOWN VALIDATED DATA VALUE ON KEYPRESS
        IdleEditing = Convert.ToInt32(NUDIdle.Value)
    End Sub

    ''' <summary>
    ''' Catches changes that do not come through KeyUp, such as the spin buttons or assignments from
    ''' code. Here the warning comes first and the value is restored after it.
    ''' </summary>
    Private Sub NUDIdle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles NUDIdle.ValueChanged
        If NUDIdle.Value > 999 Then
            MsgBox("Maximum value in this place could be 999!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            NUDIdle.Value = IdleEditing
        End If
    End Sub

    ''' <summary>
    ''' A spin-button click that passed 999 has already been undone by ValueChanged, so the value
    ''' recorded here is within the limit.
    ''' </summary>
    Private Sub NUDIdle_MouseUp(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles NUDIdle.MouseUp
        IdleEditing = Convert.ToInt32(NUDIdle.Value)
    End Sub

    ''' <summary>
    ''' Filters typed characters by code: 8 is backspace and 48 to 57 are the digits 0 to 9.
    ''' Anything else is marked Handled and never reaches the text. Example: '7' (55) passes, while
    ''' '-' (45) and '.' (46) are dropped, so typed values stay whole and non-negative.
    ''' </summary>
    Private Sub NUDIdle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDIdle.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            ' This empty branch keeps the code as it is, so the check below lets the character
            ' through.
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Reliability is held to 255 and falls back to ReliabilityEditing. The warning text is shown
    ''' as written.
    ''' </summary>
    Private Sub NUDReliability_KeyUp(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles NUDReliability.KeyUp
        If NUDReliability.Value > 255 Then
            NUDReliability.Value = ReliabilityEditing
            MsgBox("Maximum value in this place could be 999!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
        End If
    End Sub

    ''' <summary>
    ''' Records the pre-key value that both Reliability checks restore.
    ''' </summary>
    Private Sub NUDReliability_KeyDown(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles NUDReliability.KeyDown
        ' *** THIS WORKAROUND WILL COPE WITH USER USING CURSOR KEYS TO ***
        ' 1. PUT VALUE ABOVE MAXIMUM
        ' 2. PUT VALUE BELOW MINIMUM
        ' 3. PUT VALUE CONTAINING ILLEGAL CHARACTER
        ' CODE ADDED TO RECORD LAST KNOWN VALIDATED DATA VALUE ON KEYPRESS
        ReliabilityEditing = Convert.ToInt32(NUDReliability.Value)
    End Sub

    ''' <summary>
    ''' Covers spin-button and code changes above 255 with the same fallback value.
    ''' </summary>
    Private Sub NUDReliability_ValueChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles NUDReliability.ValueChanged
        If NUDReliability.Value > 255 Then
            MsgBox("Maximum value in this place could be 999!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            NUDReliability.Value = ReliabilityEditing
        End If
    End Sub

    ''' <summary>
    ''' Records the value after a click, which ValueChanged has already kept within 255.
    ''' </summary>
    Private Sub NUDReliability_MouseUp(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                        Handles NUDReliability.MouseUp
        ReliabilityEditing = _
              Convert.ToInt32(NUDReliability.Value)
    End Sub

    ''' <summary>
    ''' Same digit-and-backspace filter as the Idle box.
    ''' </summary>
    Private Sub NUDReliability_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDReliability.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub NUDTXLoad_KeyUp(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles NUDTXLoad.KeyUp
        ' TX Load has the same 255 limit and the same restore rule, from TXEditing, as
        ' Reliability.
        If NUDTXLoad.Value > 255 Then
            ' The value is put back before the warning, so the box already shows the earlier value
            ' while the message is up.
            NUDTXLoad.Value = TXEditing
            MsgBox("Maximum value in this place could be 255!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
        End If
    End Sub

    ''' <summary>
    ''' Records the pre-key value that both TX checks restore.
    ''' </summary>
    Private Sub NUDTXLoad_KeyDown(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles NUDTXLoad.KeyDown
        ' *** THIS WORKAROUND WILL COPE WITH USER USING CURSOR KEYS TO ***
        ' 1. PUT VALUE ABOVE MAXIMUM
        ' 2. PUT VALUE BELOW MINIMUM
        ' 3. PUT VALUE CONTAINING ILLEGAL CHARACTER
        ' CODE ADDED TO RECORD LAST KNOWN VALIDATED DATA VALUE ON KEYPRESS
        TXEditing = Convert.ToInt32(NUDTXLoad.Value)
    End Sub

    ''' <summary>
    ''' Handles TX changes that do not arrive through KeyUp.
    ''' </summary>
    Private Sub NUDTXLoad_ValueChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles NUDTXLoad.ValueChanged
        If NUDTXLoad.Value > 255 Then
            MsgBox("Maximum value in this place could be 255!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            NUDTXLoad.Value = TXEditing
        End If
    End Sub

    ''' <summary>
    ''' Updates the TX fallback after a spin-button click.
    ''' </summary>
    Private Sub NUDTXLoad_MouseUp(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                        Handles NUDTXLoad.MouseUp
        TXEditing = Convert.ToInt32(NUDTXLoad.Value)
    End Sub

    ''' <summary>
    ''' Same digit-and-backspace filter as the other numeric boxes.
    ''' </summary>
    Private Sub NUDTXLoad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDTXLoad.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub NUDRXLoad_KeyUp(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.KeyEventArgs) _
                    Handles NUDRXLoad.KeyUp
        ' RX Load has the same 255 limit and the same restore rule, from RXEditing, as
        ' Reliability.
        If NUDRXLoad.Value > 255 Then
            ' As with TX, the restore happens before the warning.
            NUDRXLoad.Value = RXEditing
            MsgBox("Maximum value in this place could be 255!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
        End If
    End Sub

    ''' <summary>
    ''' Records the pre-key value that both RX checks restore.
    ''' </summary>
    Private Sub NUDRXLoad_KeyDown(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles NUDRXLoad.KeyDown
        ' *** THIS WORKAROUND WILL COPE WITH USER USING CURSOR KEYS TO ***
        ' 1. PUT VALUE ABOVE MAXIMUM
        ' 2. PUT VALUE BELOW MINIMUM
        ' 3. PUT VALUE CONTAINING ILLEGAL CHARACTER
        ' CODE ADDED TO RECORD LAST KNOWN VALIDATED DATA VALUE ON KEYPRESS
        RXEditing = Convert.ToInt32(NUDRXLoad.Value)
    End Sub

    ''' <summary>
    ''' Handles RX changes that do not arrive through KeyUp.
    ''' </summary>
    Private Sub NUDRXLoad_ValueChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles NUDRXLoad.ValueChanged
        If NUDRXLoad.Value > 255 Then
            MsgBox("Maximum value in this place could be 255!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
            NUDRXLoad.Value = RXEditing
        End If
    End Sub

    ''' <summary>
    ''' Updates the RX fallback after a spin-button click.
    ''' </summary>
    Private Sub NUDRXLoad_MouseUp(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                        Handles NUDRXLoad.MouseUp
        RXEditing = _
            Convert.ToInt32(NUDRXLoad.Value)
    End Sub

    ''' <summary>
    ''' Same digit-and-backspace filter as the other numeric boxes.
    ''' </summary>
    Private Sub NUDRXLoad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDRXLoad.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The IP, OP and Collision boxes get only this typing filter. They have no limit handlers in
    ''' this class, so their range is whatever the control's Minimum and Maximum allow.
    ''' </summary>
    Private Sub NUDIPError_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDIPError.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the output-error box.
    ''' </summary>
    Private Sub NUDOPError_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDOPError.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the collision box.
    ''' </summary>
    Private Sub NUDCollision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDCollision.KeyPress
        Dim keyChar As Integer = Asc(e.KeyChar)
        Select Case keyChar
            Case 8, 48 To 57
            Case Else
                keyChar = 0
        End Select
        If keyChar = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Works in two phases. First, Enabled states are set from the check boxes' designer values.
    ''' Then each stored setting is loaded. Assigning Checked raises CheckedChanged only when the
    ''' value actually changes, and that handler then corrects the controls of the changed measure.
    ''' </summary>
    Private Sub FrmReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblIdle.Enabled = ChkBxIdle.Checked
        CBxIdle.Enabled = ChkBxIdle.Checked
        NUDIdle.Enabled = ChkBxIdle.Checked
        LblIdleUnit.Enabled = ChkBxIdle.Checked
        LblReliability.Enabled = ChkBxReliability.Checked
        CBxReliability.Enabled = ChkBxReliability.Checked
        LblReliability.Enabled = ChkBxReliability.Checked
        NUDReliability.Enabled = ChkBxReliability.Checked
        LblTXLoad.Enabled = ChkBxReliability.Checked
        CBxTXLoad.Enabled = ChkBxReliability.Checked
        LblTXLoad.Enabled = ChkBxReliability.Checked
        NUDTXLoad.Enabled = ChkBxReliability.Checked
        LblRXLoad.Enabled = ChkBxRXLoad.Checked
        CBxRXLoad.Enabled = ChkBxRXLoad.Checked
        LblRXLoad.Enabled = ChkBxRXLoad.Checked
        NUDRXLoad.Enabled = ChkBxRXLoad.Checked
        LblIPError.Enabled = ChkBxIPError.Checked
        CBxIPError.Enabled = ChkBxIPError.Checked
        LblIPError.Enabled = ChkBxIPError.Checked
        NUDIPError.Enabled = ChkBxIPError.Checked
        LblOPError.Enabled = ChkBxOPError.Checked
        CBxOPError.Enabled = ChkBxOPError.Checked
        LblOPError.Enabled = ChkBxOPError.Checked
        NUDOPError.Enabled = ChkBxOPError.Checked
        LblCollision.Enabled = ChkBxCollision.Checked
        CBxCollision.Enabled = ChkBxCollision.Checked
        LblCollision.Enabled = ChkBxCollision.Checked
        NUDCollision.Enabled = ChkBxCollision.Checked

        ' CBool turns the True/False text written by FormClosing back into a Boolean. Text that is
        ' not a Boolean makes CBool throw, and loading stops at that key.
        ChkBxIdle.Checked = CBool(AppPaths.GetValue("Report-CheckBoxIdle"))
        CBxIdle.SelectedItem = AppPaths.GetValue("Report-CBxIdle")
        ' A stored value outside the control's Minimum..Maximum makes this assignment throw.
        ' Idle's Minimum is 1. The assignment also raises ValueChanged, which runs the 999 check
        ' against IdleEditing.
        NUDIdle.Value = CDec(AppPaths.GetValue("Report-NUDIdle"))
        ' Recorded straight after loading, so a restore that happens before any KeyDown or MouseUp
        ' returns to the loaded value.
        IdleEditing = Convert.ToInt32(NUDIdle.Value)
        ChkBxReliability.Checked = CBool(AppPaths.GetValue("Report-ChkBxReliability"))
        CBxReliability.SelectedItem = AppPaths.GetValue("Report-CBxReliability")
        ' Assigning the value raises ValueChanged, which checks the 255 limit against
        ' ReliabilityEditing as it stands before the next line sets it.
        NUDReliability.Value = CDec(AppPaths.GetValue("Report-NUDReliability"))
        ReliabilityEditing = Convert.ToInt32(NUDReliability.Value)
        ChkBxTXLoad.Checked = CBool(AppPaths.GetValue("Report-ChkBxTXLoad"))
        CBxTXLoad.SelectedItem = AppPaths.GetValue("Report-CBxLoad")
        NUDTXLoad.Value = CDec(AppPaths.GetValue("Report-NUDTXLoad"))
        ' Sets the TX fallback to the loaded value in the same way as Idle.
        TXEditing = Convert.ToInt32(NUDTXLoad.Value)
        ChkBxRXLoad.Checked = CBool(AppPaths.GetValue("Report-ChkBxRXLoad"))
        CBxRXLoad.SelectedItem = AppPaths.GetValue("Report-CBxRXLoad")
        NUDRXLoad.Value = CDec(AppPaths.GetValue("Report-NUDRXLoad"))
        RXEditing = Convert.ToInt32(NUDRXLoad.Value)
        ChkBxIPError.Checked = CBool(AppPaths.GetValue("Report-ChkBxIPError"))
        CBxIPError.SelectedItem = AppPaths.GetValue("Report-CBxIPError")
        ' IP and OP keep no fallback field because they have no restore handlers.
        NUDIPError.Value = CDec(AppPaths.GetValue("Report-NUDIPError"))
        ChkBxOPError.Checked = CBool(AppPaths.GetValue(StringResources.GetString(-1148905382)))
        CBxOPError.SelectedItem = AppPaths.GetValue("Report-CBxOPError")
        NUDOPError.Value = CDec(AppPaths.GetValue("Report-NUDOPError"))
        ' The logical drop-downs are loaded after the six measure boxes they depend on, but their
        ' Enabled state is only settled at the end.
        CBxLOG_Rel_TX.SelectedItem = AppPaths.GetValue("Report-FirstChkBxLogical")
        CBxLOG_TX_RX.SelectedItem = AppPaths.GetValue("Report-SecondChkBxLogical")
        CBxLOG_IP_OP.SelectedItem = AppPaths.GetValue("Report-ClxBxThirdChkBxLogical")
        ChkBxCollision.Checked = CBool(AppPaths.GetValue("Report-ChkBxCollision"))
        CBxCollision.SelectedItem = AppPaths.GetValue("Report-CBxPOE")
        NUDCollision.Value = CDec(AppPaths.GetValue(StringResources.GetString(-1148905217)))
        ' These report options have no handlers in this class, so loading them changes no other
        ' control.
        ChkBxIdleRep.Checked = CBool(AppPaths.GetValue("Report-CheckBoxIdleRep"))
        ChkBxRelRep.Checked = CBool(AppPaths.GetValue("Report-ChkBxRelRep"))
        ChkBxErrRep.Checked = CBool(AppPaths.GetValue("Report-ChkBxErrRep"))
        ChkBxCollisionRep.Checked = CBool(AppPaths.GetValue(StringResources.GetString(-1148905239)))
        ChkBxPOERep.Checked = CBool(AppPaths.GetValue("Report-ChkBxPOERep"))
        ChkBxExCSV.Checked = CBool(AppPaths.GetValue("Report-ChkBxExportCSV"))

        ' Recomputed here because CheckedChanged only fires on a change. If every stored box
        ' matched its designer value, no handler would have run, and the join boxes would
        ' otherwise keep their designer Enabled state.
        CBxLOG_Rel_TX.Enabled = ChkBxReliability.Checked And ChkBxTXLoad.Checked
        CBxLOG_TX_RX.Enabled = (ChkBxReliability.Checked Or ChkBxTXLoad.Checked) And ChkBxRXLoad.Checked
        CBxLOG_IP_OP.Enabled = ChkBxIPError.Checked And ChkBxOPError.Checked
    End Sub
End Class
