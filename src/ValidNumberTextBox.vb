Imports System.ComponentModel	'required for cancel event below

Public Class ValidNumberTextBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

	'Port of 'TextBoxAgeValidator' control from Chapter 11 of Learn Visual Basic .NET Visually
	'Control is accessible in the toolbox.
	'Control adds ability to find a number within integer range only.

	'declare private variables for storing the minimum and maximum 
	'values for an integer
	Private minAgeInteger As Integer = 1
	''' <summary>
	''' The error messages below repeat these bounds as literal text; keep them in step if either
	''' changes.
	''' </summary>
	Private maxAgeInteger As Integer = 120
	'declare a delegate
	Delegate Sub invalidAgeEventHandler(ByVal Message As String)

	'declare a public event that is based on this delegate
	Public Event invalidAge As invalidAgeEventHandler

	Public ReadOnly Property MinimumAge() As Integer
		Get
			Return minAgeInteger
		End Get
	End Property

	Public ReadOnly Property MaximumAge() As Integer
		Get
			Return maxAgeInteger
		End Get
	End Property


	''' <summary>
	''' Runs as focus leaves the box.
	''' </summary>
	Private Sub ValidNumberTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyClass.Validating

		'validate that the user has entered a valid positive integer. If not, cancel the
		'validation
		Dim ageInteger As Integer

		'confirm that the user has entered a number - if not, cancel validation
		If Me.Text = "" Then
			RaiseEvent invalidAge("No Age was entered.")
			' Cancelling keeps focus in this box until a valid age is entered.
			e.Cancel = True
		Else
			' IsNumeric alone accepts text like "12.5"; TryParse also rejects that and values
			' beyond Integer range.
			If Not IsNumeric(Me.Text) OrElse Not Int32.TryParse(Me.Text, ageInteger) Then
				'select the invalid text entry
				Me.SelectAll()
				RaiseEvent invalidAge("Age must be numeric.")
				e.Cancel = True
			Else
				'confirm that the number is positive and less than the maximum age - if not, cancel validation
				If ageInteger < MinimumAge Then
					RaiseEvent invalidAge("Age must be greater than 0.")
					Me.SelectAll()
					e.Cancel = True
				ElseIf ageInteger > MaximumAge Then
					RaiseEvent invalidAge("Age must not exceed 120.")
					'select the invalid text entry
					Me.SelectAll()
					e.Cancel = True
				End If
			End If
		End If


	End Sub
End Class
