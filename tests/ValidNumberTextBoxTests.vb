''' <summary>
''' Puts the box on a form the way a host program does and validates the form's children,
''' which runs the same Validating path as focus leaving the box.
''' </summary>
Public Class ValidNumberTextBoxTests

	Private Function Validate(ByVal typed As String, ByVal messages As List(Of String)) As Boolean
		Using hostForm As New Form()
			Dim ageTextBox As New ValidNumberTextBox()
			AddHandler ageTextBox.invalidAge, Sub(message As String) messages.Add(message)
			hostForm.Controls.Add(ageTextBox)
			hostForm.Show()
			ageTextBox.Text = typed
			Return hostForm.ValidateChildren()
		End Using
	End Function

	<Theory>
	<InlineData("", "No Age was entered.")>
	<InlineData("abc", "Age must be numeric.")>
	<InlineData("12.5", "Age must be numeric.")>
	<InlineData("0", "Age must be greater than 0.")>
	<InlineData("121", "Age must not exceed 120.")>
	Public Sub InvalidAgeRaisesItsMessageAndCancels(ByVal typed As String, ByVal expected As String)
		Dim messages As New List(Of String)
		Assert.False(Validate(typed, messages))
		Assert.Equal({expected}, messages)
	End Sub

	<Theory>
	<InlineData("1")>
	<InlineData("120")>
	Public Sub AgeWithinBoundsPassesWithNoEvent(ByVal typed As String)
		Dim messages As New List(Of String)
		Assert.True(Validate(typed, messages))
		Assert.Empty(messages)
	End Sub

End Class
