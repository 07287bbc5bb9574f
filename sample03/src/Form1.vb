Imports AxIPLINKLib6
Public Class Form1

    ''' <summary>
	''' Form load processing
	''' </summary>
	''' <param name="sender">sender</param>
	''' <param name="e">event argument</param>
	Private Sub Form1_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
		'Application version display
		If IntPtr.Size = 4 Then
			' IntPtr.Size is the process pointer size, so 4 means 32-bit.
			txtVer.Text = "(x86)Application"
		ElseIf IntPtr.Size = 8 Then
			txtVer.Text = "(x64)Application"
		End If


	    'IPLINK(ActiveX) Initialize
        AxIPLink1.Visible = False
		' These names must match those written in btnWrite_Click.
		AxIPLink1.AddTag("U01.F01.T01", False)
		AxIPLink1.AddTag("U01.F01.T02", False)
		AxIPLink1.AddTag("U01.F01.T03", False)
		AxIPLink1.AddTag("U01.F01.T04", False)
		AxIPLink1.NetworkParam = ",3000,1000"
		'Online start
		AxIPLink1.Online = True
	End Sub

	''' <summary>
	''' IPLINK(ActiveX)event processing
	''' </summary>
	''' <param name="sender">sender</param>
	''' <param name="e">event argument</param>
	Private Sub AxIPLink1_StateChanged(ByVal sender As Object, ByVal e As _DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
		txtState.Text = e.state
	End Sub


	''' <summary>
	''' VAL batch write
	''' </summary>
	''' <param name="sender">sender</param>
	''' <param name="e">event argument</param>
	Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnWrite.Click
		'Batch write
		Dim i As Integer
		Dim err As Object
		err = Nothing

		Dim Tagarray(4) As String
		Dim Valarray(4) As Object

		'Set writing data to array
		Tagarray(0) = "U01.F01.T01"
		Tagarray(1) = "U01.F01.T02"
		Tagarray(2) = "U01.F01.T03"
		Tagarray(3) = "U01.F01.T04"
		Valarray(0) = txtWrite0.Text
		Valarray(1) = txtWrite1.Text
		Valarray(2) = txtWrite2.Text
		Valarray(3) = txtWrite3.Text
	
		'Write in batch
		If AxIPLink1.WriteVals(4, Tagarray, Valarray, err) Then
			'Success response
			For i = 0 To 3
				' A true entry in err marks that tag's write as succeeded; err(i) pairs with
				' Tagarray(i) and lblResult(i).
				If err(i) Then
					' Labels are looked up by name, so lblResult0 to lblResult3 must keep these
					' names.
					Controls("lblResult" & i).Text = "Success!"
				Else
					Controls("lblResult" & i).Text = "Error!"
				End If
			Next
		Else
			'Error processing
			'Only error return
			For i = 0 To 3
				' When WriteVals itself fails, all four tags are shown as failed.
				Controls("lblResult" & i).Text = "Error!"
			Next
		End If
	End Sub

End Class
