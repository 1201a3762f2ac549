Imports System.Reflection

''' <summary>The report template in FrmReport, as File > Report setup opens it.</summary>
Public Class ReportTests

    ''' <summary>
    ''' This raises Control's protected OnKeyDown through reflection, as a key press would. The
    ''' tests rely on it to make a box record its current value as the one to go back to.
    ''' </summary>
    Private Shared Sub KeyDown(ByVal box As Control)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {New KeyEventArgs(Keys.D5)})
    End Sub

    ''' <summary>
    ''' Cancel asks before closing. Answering No leaves the form open with its changes, and Save
    ''' then stores them and closes.
    ''' </summary>
    <Fact>
    Public Sub SavedTemplateShowsAtTheNextOpenAndCancelAsksFirst()
        FreshDatabase()
        Using report As New FrmReport
            report.Show()
            ' Idle is the measure checked on a fresh database.
            Assert.True(report.ChkBxIdle.Checked)
            report.ChkBxReliability.Checked = True
            report.NUDReliability.Value = 200
            report.CBxReliability.SelectedItem = "ns"
            report.ChkBxOPError.Checked = True
            report.NUDCollision.Value = 7
            report.ChkBxCollisionRep.Checked = True
            report.ChkBxExCSV.Checked = True
            Expect(Reply(DialogResult.No))
            report.BtnCancel.PerformClick()
            Assert.True(report.Visible)
            report.BtnSave.PerformClick()
            Assert.False(report.Visible)
        End Using
        ' The second open must show every saved value.
        Using report As New FrmReport
            report.Show()
            Assert.True(report.ChkBxReliability.Checked)
            Assert.Equal(200D, report.NUDReliability.Value)
            Assert.Equal("ns", report.CBxReliability.SelectedItem)
            Assert.True(report.ChkBxOPError.Checked)
            Assert.Equal(7D, report.NUDCollision.Value)
            Assert.True(report.ChkBxCollisionRep.Checked)
            Assert.True(report.ChkBxExCSV.Checked)
            report.ChkBxExCSV.Checked = False
            ' A Yes to Cancel's question closes without saving, so the unchecked CSV box never
            ' reaches the store.
            Expect(Reply(DialogResult.Yes))
            report.BtnCancel.PerformClick()
            Assert.False(report.Visible)
        End Using
        ' The box's setting is read back under the key Report-ChkBxExportCSV.
        Assert.Equal("True", AppPaths.GetValue("Report-ChkBxExportCSV"))
    End Sub

    <Fact>
    Public Sub TheBoxesRefuseWhatTheTemplateCannotHold()
        FreshDatabase()
        Using report As New FrmReport
            report.Show()
            ' A letter is refused, while digits and the backspace (char 8) pass.
            Assert.False(Press(report.NUDIdle, "a"c))
            Assert.True(Press(report.NUDIdle, "5"c))
            Assert.True(Press(report.NUDIdle, ChrW(8)))

            ' Idle is 1 when the key goes down, so 1000 (over 999) brings the message and puts 1
            ' back.
            KeyDown(report.NUDIdle)
            Expect(Reply(DialogResult.OK))
            report.NUDIdle.Value = 1000
            Assert.Equal("Maximum value in this place could be 999!", Messages(0))
            Assert.Equal(1D, report.NUDIdle.Value)
            ' TXLoad is set to 20 before the key goes down, so the over-limit value 256 returns it
            ' to 20, not to Idle's 1.
            report.NUDTXLoad.Value = 20
            KeyDown(report.NUDTXLoad)
            Expect(Reply(DialogResult.OK))
            report.NUDTXLoad.Value = 256
            Assert.Equal("Maximum value in this place could be 255!", Messages(0))
            Assert.Equal(20D, report.NUDTXLoad.Value)
            ' Each box goes back to its own last value, not to the one another box recorded.
            report.NUDReliability.Value = 30
            ' Reliability records 30; Idle then records 500. When Reliability goes over its limit,
            ' it must return to its own 30 and not to 500.
            KeyDown(report.NUDReliability)
            report.NUDIdle.Value = 500
            KeyDown(report.NUDIdle)
            Expect(Reply(DialogResult.OK))
            report.NUDReliability.Value = 300
            Assert.Equal(30D, report.NUDReliability.Value)

            ' With no measure checked Save does not close.
            report.ChkBxIdle.Checked = False
            ' With Idle unchecked no measure is left, so Save shows the formatting error and the
            ' form stays open.
            Expect(Reply(DialogResult.OK))
            report.BtnSave.PerformClick()
            Assert.StartsWith("Error loading report formating", Messages(0))
            Assert.True(report.Visible)
            ' Idle is checked again, and Cancel is answered Yes so the form closes without saving.
            report.ChkBxIdle.Checked = True
            Expect(Reply(DialogResult.Yes))
            report.BtnCancel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub AnUpArrowAtTheLimitOfTheSavedValueGoesBackToIt()
        FreshDatabase()
        ' TXLoad is stored at its limit of 255 before the form opens.
        AppPaths.SetValue("Report-ChkBxTXLoad", "True")
        AppPaths.SetValue("Report-NUDTXLoad", "255")
        Using report As New FrmReport
            report.Show()
            Expect(Reply(DialogResult.OK))
            ' One step up from the loaded 255 would be 256. The message appears, and the value
            ' returns to the loaded 255.
            report.NUDTXLoad.UpButton()
            Assert.Equal("Maximum value in this place could be 255!", Messages(0))
            Assert.Equal(255D, report.NUDTXLoad.Value)
            Expect(Reply(DialogResult.Yes))
            report.BtnCancel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub TheCombinersFollowTheirMeasuresWhenTheTemplateLoads()
        FreshDatabase()
        ' Only Reliability is checked when the form loads, so neither combiner is enabled at the
        ' start.
        AppPaths.SetValue("Report-ChkBxReliability", "True")
        Using report As New FrmReport
            report.Show()
            Assert.False(report.CBxLOG_Rel_TX.Enabled)
            Assert.False(report.CBxLOG_TX_RX.Enabled)
            ' Checking RXLoad enables CBxLOG_TX_RX on its own, while the template is already
            ' loaded.
            report.ChkBxRXLoad.Checked = True
            Assert.True(report.CBxLOG_TX_RX.Enabled)
            Expect(Reply(DialogResult.Yes))
            report.BtnCancel.PerformClick()
        End Using
    End Sub
End Class
