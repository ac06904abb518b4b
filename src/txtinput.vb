''' <summary>
''' Collects a message typed into TextBox1. OK hides the form only when the text is not the
''' placeholder prompt, empty or a single space. Cancel unchecks mainForm.cmdvisualtest and closes
''' the form. Clicking the box clears the placeholder while Cancel is enabled.
''' </summary>
Public Class txtinput

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Only exact matches are rejected, so two spaces or a tab still pass.
        If TextBox1.Text = "Inserisci qui il testo da visualizzare prima dello spegnimento..." Or TextBox1.Text = "" Or TextBox1.Text = " " Then
            MsgBox("Nessun messaggio inserito!", MsgBoxStyle.Exclamation, "Avviso OffTime")
            Exit Sub
        Else
            ' Hiding rather than closing keeps the form and its entered text alive.
            Me.Visible = False
            Me.ShowInTaskbar = False
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' The main form's option is unchecked before closing, so cancelling undoes that selection.
        mainForm.cmdvisualtest.Checked = False

        Me.Close()

    End Sub

    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click

        ' Cleared only while the placeholder is still shown, so typed text survives clicks.
        If TextBox1.Text = "Inserisci qui il testo da visualizzare prima dello spegnimento..." And Cancel_Button.Enabled = True Then
            TextBox1.Text = String.Empty

        End If

    End Sub

    Private Sub txtinput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Focus()
    End Sub
End Class
