Public Class mainForm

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
End Class
