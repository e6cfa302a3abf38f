''' <summary>
''' The main form of the application. Started by My.Application, it hides itself and opens Form1,
''' which takes its place as the main form, so the program ends when Form1 closes. Shown as a
''' dialog it takes the buyer's details and orders the full version.
''' </summary>
Public Class Form10

    Private Sub Form10_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not Modal Then
            Hide()
            ' Form1 ends the program when it closes. Mono destroys the window of a dialog when it
            ' closes, and as the main form this one would end the program as the buy dialog.
            My.Application.ApplicationContext.MainForm = Form1
            Form1.Show()
        End If
    End Sub

    Private Sub Form10_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' Mono leaves the application's main form disabled when it is shown as a dialog.
            If Modal Then Enabled = True
            TextBox1.Text = My.Settings.user
            TextBox2.Text = My.Settings.company
            TextBox3.Text = My.Settings.usermail
            Label4.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Keeps the buyer's details and sends the order; the answer is only reported.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.user = TextBox1.Text
        My.Settings.company = TextBox2.Text
        My.Settings.usermail = TextBox3.Text
        If New BillingService().Purchase(TextBox1.Text, TextBox2.Text, TextBox3.Text) Then
            Label4.Text = "nákup je zaplatený"
        Else
            Label4.Text = "nákup nie je zaplatený"
        End If
    End Sub

End Class
