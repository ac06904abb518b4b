Imports System.Diagnostics
Public Class processSelect

    ''' <summary>
    ''' The list is filled once the form loads, so it shows the processes running when the form
    ''' first opens.
    ''' </summary>
    Private Sub processSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Focus()
        updatelist()

    End Sub
    Public Sub updatelist()
        Dim processi As Process() = Process.GetProcesses()
        Dim i As Integer
        ' Each running process adds one entry, so a program with several instances appears several
        ' times under the same name.
        For i = 0 To processi.Length - 1
            lstProcess.Items.Add(processi(i).ProcessName)
        Next
        ' Reselects the name already typed; a match raises SelectedIndexChanged, which writes the
        ' same name back to the text box.
        lstProcess.SelectedItem = txtSelectProcess.Text
    End Sub

    Private Sub BtnUpgProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpgProcess.Click
        ' Clear first; updatelist only appends, so a refresh would otherwise list every process
        ' twice. Clearing can blank the chosen name, so it is put back for updatelist to reselect.
        Dim scelto As String = txtSelectProcess.Text
        lstProcess.Items.Clear()
        txtSelectProcess.Text = scelto
        updatelist()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing without choosing switches mainForm back to its shutdown option, and only hides
        ' this form.
        mainForm.rdbShutdown.Checked = True
        Me.Visible = False
    End Sub

    Private Sub lstProcess_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProcess.DoubleClick
        ' A double-click goes through the select button, so it hands the name to mainForm the same
        ' way.
        btnSelez.PerformClick()
    End Sub

    Private Sub lstProcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProcess.SelectedIndexChanged
        txtSelectProcess.Text = lstProcess.SelectedItem
    End Sub

    Private Sub btnSelez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelez.Click
        mainForm.txtProcess.Text = txtSelectProcess.Text
        Me.Visible = False
    End Sub

    Private Sub txtSelectProcess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSelectProcess.TextChanged
        ' The select button turns on once any name is present.
        If txtSelectProcess.Text <> "" Then
            btnSelez.Enabled = True
        End If
    End Sub
End Class
