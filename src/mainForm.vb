''' <summary>
''' Schedules a single action for a chosen time of day: btnStart stores the next occurrence in
''' orario and starts tmrShutdown, whose Tick returns early until Now reaches orario and then stops
''' the timer so the action runs once. Checking rdbProcess or cmdvisualtest opens processSelect or
''' txtinput to choose a process name or a message. At the deadline, if cmdvisualtest is checked,
''' the typed message is shown first, and because MsgBox is modal the action waits until the box
''' closes. The action then runs shutdown, or kills every process whose name matches
''' txtProcess.Text.
''' </summary>
Public Class mainForm

    Private orario As Date

    Private Sub rdbProcess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbProcess.CheckedChanged
        If rdbProcess.Checked Then
            processSelect.Show()
        End If
    End Sub

    Private Sub cmdvisualtest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvisualtest.CheckedChanged
        If cmdvisualtest.Checked Then
            txtinput.Show()
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The next time the clock shows the chosen time of day: tomorrow if it has passed today.
        orario = Today.Add(dtpTime.Value.TimeOfDay)
        If orario <= Now Then
            orario = orario.AddDays(1)
        End If
        tmrShutdown.Start()
    End Sub

    Private Sub tmrShutdown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShutdown.Tick
        If Now < orario Then
            Exit Sub
        End If
        tmrShutdown.Stop()
        If cmdvisualtest.Checked Then
            MsgBox(txtinput.TextBox1.Text, MsgBoxStyle.Information, "OffTime")
        End If
        If rdbShutdown.Checked Then
            Process.Start("shutdown", "-s -t 0")
        Else
            For Each processo As Process In Process.GetProcessesByName(txtProcess.Text)
                processo.Kill()
            Next
        End If
    End Sub
End Class
