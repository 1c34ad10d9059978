''' <summary>
''' Example host: one form holding a ValidNumberTextBox, a button that focus can move to, and
''' labels for the allowed range and for each message the box raises.
''' </summary>
Public Class AgeForm
	Inherits Form

	Private rangeLabel As New Label()
	Private WithEvents ageTextBox As New ValidNumberTextBox()
	Private okButton As New Button()
	Private messageLabel As New Label()

	<STAThread()> _
	Shared Sub Main()
		Application.Run(New AgeForm())
	End Sub

	Public Sub New()
		Me.Text = "Age"
		Me.ClientSize = New System.Drawing.Size(284, 100)
		rangeLabel.Text = "Enter an age from " & ageTextBox.MinimumAge & " to " & ageTextBox.MaximumAge & ":"
		rangeLabel.SetBounds(12, 12, 260, 20)
		ageTextBox.SetBounds(12, 36, 100, 20)
		okButton.Text = "OK"
		okButton.SetBounds(124, 34, 75, 24)
		messageLabel.SetBounds(12, 70, 260, 20)
		Me.Controls.AddRange(New Control() {rangeLabel, ageTextBox, okButton, messageLabel})
	End Sub

	'the box keeps focus until a valid age is typed; show why
	Private Sub ageTextBox_invalidAge(ByVal Message As String) Handles ageTextBox.invalidAge
		messageLabel.Text = Message
	End Sub

	Private Sub ageTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles ageTextBox.Validated
		messageLabel.Text = ""
	End Sub
End Class
