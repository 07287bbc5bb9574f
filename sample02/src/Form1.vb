''' <summary>
''' Registers four tags on a hidden IPLink control at load and then puts it online. Values for T01
''' arrive through ValueChanged, while T02 to T04 are read only when their buttons are clicked, each
''' with a different third argument to ReadVal. Connection state and read errors are shown in text
''' boxes.
''' </summary>
Public Class Form1

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' IntPtr.Size is 4 bytes in a 32-bit process and 8 in a 64-bit one, so the label shows
		' which one is running.
		If IntPtr.Size = 4 Then
			txtVer.Text = "(x86)Application"
		ElseIf IntPtr.Size = 8 Then
			txtVer.Text = "(x64)Application"
		End If

		AxIPLink1.Visible = False

		AxIPLink1.AddTag("U01.F01.T01", True)
		AxIPLink1.AddTag("U01.F01.T02", True)
		AxIPLink1.AddTag("U01.F01.T03", True)
		AxIPLink1.AddTag("U01.F01.T04", False)

		AxIPLink1.NetworkParam = ",3000,1000"
		AxIPLink1.Online = True

		AxIPLink1.CtlUpdate = True

	End Sub

	Private Sub AxIPLink1_StateChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
		txtState.Text = e.state

	End Sub

	Private Sub AxIPLink1_ValueChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_ValueChangedEvent) Handles AxIPLink1.ValueChanged

		' Only T01 updates a text box; changes to the other tags fall to Case Else and are
		' dropped.
		Select Case e.tagPath
			Case "U01.F01.T01"

				txtRead1.Text = e.value

			Case Else

		End Select

	End Sub

	Private Sub btnRead2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead2.Click
		Dim get_value As Object = Nothing

		' On failure the error text is shown and txtRead2 keeps its previous value.
		If AxIPLink1.ReadVal("U01.F01.T02", get_value, 0) = False Then	'Client Cache
			txtError.Text = AxIPLink1.ErrMessage
			Return
		End If

		' get_value is an Object, so assigning it to Text depends on implicit conversion.
		txtRead2.Text = get_value

	End Sub

	Private Sub btnRead3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead3.Click
		Dim get_value As Object = Nothing

		If AxIPLink1.ReadVal("U01.F01.T03", get_value, 1) = False Then	'Server Cache
			txtError.Text = AxIPLink1.ErrMessage
			Return
		End If

		txtRead3.Text = get_value

	End Sub

	Private Sub btnRead4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead4.Click
		Dim get_value As Object = Nothing

		If AxIPLink1.ReadVal("U01.F01.T04", get_value, 2) = False Then	'Direct
			txtError.Text = AxIPLink1.ErrMessage
			Return
		End If

		txtRead4.Text = get_value

	End Sub
End Class
