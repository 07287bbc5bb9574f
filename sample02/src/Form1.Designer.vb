<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
	Inherits System.Windows.Forms.Form

	'Form は (デザイナ を含む) Dispose をオーバーライドしてコンポーネントのリストをクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.txtVer = New System.Windows.Forms.TextBox
		Me.btnRead4 = New System.Windows.Forms.Button
		Me.btnRead3 = New System.Windows.Forms.Button
		Me.btnRead2 = New System.Windows.Forms.Button
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtError = New System.Windows.Forms.TextBox
		Me.txtRead4 = New System.Windows.Forms.TextBox
		Me.txtRead3 = New System.Windows.Forms.TextBox
		Me.txtRead2 = New System.Windows.Forms.TextBox
		Me.txtRead1 = New System.Windows.Forms.TextBox
		Me.txtState = New System.Windows.Forms.TextBox
		Me.AxIPLink1 = New AxIPLINKLib6.AxIPLink
		CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtVer
		'
		Me.txtVer.Enabled = False
		Me.txtVer.Location = New System.Drawing.Point(157, 11)
		Me.txtVer.Name = "txtVer"
		Me.txtVer.Size = New System.Drawing.Size(153, 19)
		Me.txtVer.TabIndex = 50
		Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnRead4
		'
		Me.btnRead4.Location = New System.Drawing.Point(5, 144)
		Me.btnRead4.Name = "btnRead4"
		Me.btnRead4.Size = New System.Drawing.Size(145, 25)
		Me.btnRead4.TabIndex = 49
		Me.btnRead4.Text = "Direct"
		Me.btnRead4.UseVisualStyleBackColor = True
		'
		'btnRead3
		'
		Me.btnRead3.Location = New System.Drawing.Point(5, 112)
		Me.btnRead3.Name = "btnRead3"
		Me.btnRead3.Size = New System.Drawing.Size(145, 25)
		Me.btnRead3.TabIndex = 48
		Me.btnRead3.Text = "Server Cache"
		Me.btnRead3.UseVisualStyleBackColor = True
		'
		'btnRead2
		'
		Me.btnRead2.Location = New System.Drawing.Point(5, 80)
		Me.btnRead2.Name = "btnRead2"
		Me.btnRead2.Size = New System.Drawing.Size(145, 25)
		Me.btnRead2.TabIndex = 47
		Me.btnRead2.Text = "Client Cache"
		Me.btnRead2.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(13, 54)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(129, 17)
		Me.Label5.TabIndex = 46
		Me.Label5.Text = "Monitoring"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(237, 150)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(81, 17)
		Me.Label4.TabIndex = 45
		Me.Label4.Text = "U01.F01.T04"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(237, 118)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(81, 17)
		Me.Label3.TabIndex = 44
		Me.Label3.Text = "U01.F01.T03"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(237, 86)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(81, 17)
		Me.Label2.TabIndex = 43
		Me.Label2.Text = "U01.F01.T02"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(237, 54)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(81, 17)
		Me.Label1.TabIndex = 42
		Me.Label1.Text = "U01.F01.T01"
		'
		'txtError
		'
		Me.txtError.Location = New System.Drawing.Point(5, 179)
		Me.txtError.Name = "txtError"
		Me.txtError.Size = New System.Drawing.Size(305, 19)
		Me.txtError.TabIndex = 41
		'
		'txtRead4
		'
		Me.txtRead4.Location = New System.Drawing.Point(157, 147)
		Me.txtRead4.Name = "txtRead4"
		Me.txtRead4.Size = New System.Drawing.Size(73, 19)
		Me.txtRead4.TabIndex = 40
		Me.txtRead4.Text = "txtRead4"
		'
		'txtRead3
		'
		Me.txtRead3.Location = New System.Drawing.Point(157, 115)
		Me.txtRead3.Name = "txtRead3"
		Me.txtRead3.Size = New System.Drawing.Size(73, 19)
		Me.txtRead3.TabIndex = 39
		Me.txtRead3.Text = "txtRead3"
		'
		'txtRead2
		'
		Me.txtRead2.Location = New System.Drawing.Point(157, 83)
		Me.txtRead2.Name = "txtRead2"
		Me.txtRead2.Size = New System.Drawing.Size(73, 19)
		Me.txtRead2.TabIndex = 38
		Me.txtRead2.Text = "txtRead2"
		'
		'txtRead1
		'
		Me.txtRead1.Location = New System.Drawing.Point(157, 51)
		Me.txtRead1.Name = "txtRead1"
		Me.txtRead1.Size = New System.Drawing.Size(73, 19)
		Me.txtRead1.TabIndex = 37
		Me.txtRead1.Text = "txtRead1"
		'
		'txtState
		'
		Me.txtState.Location = New System.Drawing.Point(13, 11)
		Me.txtState.Name = "txtState"
		Me.txtState.Size = New System.Drawing.Size(73, 19)
		Me.txtState.TabIndex = 36
		Me.txtState.Text = "State"
		'
		'AxIPLink1
		'
		Me.AxIPLink1.Enabled = True
		Me.AxIPLink1.Location = New System.Drawing.Point(114, 11)
		Me.AxIPLink1.Name = "AxIPLink1"
		Me.AxIPLink1.OcxState = CType(resources.GetObject("AxIPLink1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxIPLink1.Size = New System.Drawing.Size(36, 36)
		Me.AxIPLink1.TabIndex = 51
		Me.AxIPLink1.Visible = False
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(323, 208)
		Me.Controls.Add(Me.AxIPLink1)
		Me.Controls.Add(Me.txtVer)
		Me.Controls.Add(Me.btnRead4)
		Me.Controls.Add(Me.btnRead3)
		Me.Controls.Add(Me.btnRead2)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtError)
		Me.Controls.Add(Me.txtRead4)
		Me.Controls.Add(Me.txtRead3)
		Me.Controls.Add(Me.txtRead2)
		Me.Controls.Add(Me.txtRead1)
		Me.Controls.Add(Me.txtState)
		Me.Name = "Form1"
		Me.Text = "Form1"
		CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtVer As System.Windows.Forms.TextBox
	Friend WithEvents btnRead4 As System.Windows.Forms.Button
	Friend WithEvents btnRead3 As System.Windows.Forms.Button
	Friend WithEvents btnRead2 As System.Windows.Forms.Button
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtError As System.Windows.Forms.TextBox
	Friend WithEvents txtRead4 As System.Windows.Forms.TextBox
	Friend WithEvents txtRead3 As System.Windows.Forms.TextBox
	Friend WithEvents txtRead2 As System.Windows.Forms.TextBox
	Friend WithEvents txtRead1 As System.Windows.Forms.TextBox
	Friend WithEvents txtState As System.Windows.Forms.TextBox
	Friend WithEvents AxIPLink1 As AxIPLINKLib6.AxIPLink

End Class
