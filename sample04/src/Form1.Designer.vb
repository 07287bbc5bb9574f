<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtValue31 = New System.Windows.Forms.TextBox()
        Me.txtValue30 = New System.Windows.Forms.TextBox()
        Me.txtValue29 = New System.Windows.Forms.TextBox()
        Me.txtValue28 = New System.Windows.Forms.TextBox()
        Me.txtValue27 = New System.Windows.Forms.TextBox()
        Me.txtValue26 = New System.Windows.Forms.TextBox()
        Me.txtValue25 = New System.Windows.Forms.TextBox()
        Me.txtValue24 = New System.Windows.Forms.TextBox()
        Me.txtValue23 = New System.Windows.Forms.TextBox()
        Me.txtValue22 = New System.Windows.Forms.TextBox()
        Me.txtValue21 = New System.Windows.Forms.TextBox()
        Me.txtValue20 = New System.Windows.Forms.TextBox()
        Me.txtValue19 = New System.Windows.Forms.TextBox()
        Me.txtValue18 = New System.Windows.Forms.TextBox()
        Me.txtValue17 = New System.Windows.Forms.TextBox()
        Me.txtValue16 = New System.Windows.Forms.TextBox()
        Me.txtValue15 = New System.Windows.Forms.TextBox()
        Me.txtValue14 = New System.Windows.Forms.TextBox()
        Me.txtValue13 = New System.Windows.Forms.TextBox()
        Me.txtValue12 = New System.Windows.Forms.TextBox()
        Me.txtValue11 = New System.Windows.Forms.TextBox()
        Me.txtValue10 = New System.Windows.Forms.TextBox()
        Me.txtValue9 = New System.Windows.Forms.TextBox()
        Me.txtValue8 = New System.Windows.Forms.TextBox()
        Me.txtValue7 = New System.Windows.Forms.TextBox()
        Me.txtValue6 = New System.Windows.Forms.TextBox()
        Me.txtValue5 = New System.Windows.Forms.TextBox()
        Me.txtValue4 = New System.Windows.Forms.TextBox()
        Me.txtValue3 = New System.Windows.Forms.TextBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.txtValue0 = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.AxIPLink1 = New AxIPLINKLib6.AxIPLink()
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVer
        '
        Me.txtVer.Enabled = False
        Me.txtVer.Location = New System.Drawing.Point(252, 9)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(153, 19)
        Me.txtVer.TabIndex = 70
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(4, 71)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(73, 32)
        Me.btnRead.TabIndex = 69
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'txtValue31
        '
        Me.txtValue31.Location = New System.Drawing.Point(332, 263)
        Me.txtValue31.Name = "txtValue31"
        Me.txtValue31.Size = New System.Drawing.Size(73, 19)
        Me.txtValue31.TabIndex = 68
        Me.txtValue31.Text = "Value"
        '
        'txtValue30
        '
        Me.txtValue30.Location = New System.Drawing.Point(332, 231)
        Me.txtValue30.Name = "txtValue30"
        Me.txtValue30.Size = New System.Drawing.Size(73, 19)
        Me.txtValue30.TabIndex = 67
        Me.txtValue30.Text = "Value"
        '
        'txtValue29
        '
        Me.txtValue29.Location = New System.Drawing.Point(332, 199)
        Me.txtValue29.Name = "txtValue29"
        Me.txtValue29.Size = New System.Drawing.Size(73, 19)
        Me.txtValue29.TabIndex = 66
        Me.txtValue29.Text = "Value"
        '
        'txtValue28
        '
        Me.txtValue28.Location = New System.Drawing.Point(332, 167)
        Me.txtValue28.Name = "txtValue28"
        Me.txtValue28.Size = New System.Drawing.Size(73, 19)
        Me.txtValue28.TabIndex = 65
        Me.txtValue28.Text = "Value"
        '
        'txtValue27
        '
        Me.txtValue27.Location = New System.Drawing.Point(332, 135)
        Me.txtValue27.Name = "txtValue27"
        Me.txtValue27.Size = New System.Drawing.Size(73, 19)
        Me.txtValue27.TabIndex = 64
        Me.txtValue27.Text = "Value"
        '
        'txtValue26
        '
        Me.txtValue26.Location = New System.Drawing.Point(332, 103)
        Me.txtValue26.Name = "txtValue26"
        Me.txtValue26.Size = New System.Drawing.Size(73, 19)
        Me.txtValue26.TabIndex = 63
        Me.txtValue26.Text = "Value"
        '
        'txtValue25
        '
        Me.txtValue25.Location = New System.Drawing.Point(332, 71)
        Me.txtValue25.Name = "txtValue25"
        Me.txtValue25.Size = New System.Drawing.Size(73, 19)
        Me.txtValue25.TabIndex = 62
        Me.txtValue25.Text = "Value"
        '
        'txtValue24
        '
        Me.txtValue24.Location = New System.Drawing.Point(332, 39)
        Me.txtValue24.Name = "txtValue24"
        Me.txtValue24.Size = New System.Drawing.Size(73, 19)
        Me.txtValue24.TabIndex = 61
        Me.txtValue24.Text = "Value"
        '
        'txtValue23
        '
        Me.txtValue23.Location = New System.Drawing.Point(252, 263)
        Me.txtValue23.Name = "txtValue23"
        Me.txtValue23.Size = New System.Drawing.Size(73, 19)
        Me.txtValue23.TabIndex = 60
        Me.txtValue23.Text = "Value"
        '
        'txtValue22
        '
        Me.txtValue22.Location = New System.Drawing.Point(252, 231)
        Me.txtValue22.Name = "txtValue22"
        Me.txtValue22.Size = New System.Drawing.Size(73, 19)
        Me.txtValue22.TabIndex = 59
        Me.txtValue22.Text = "Value"
        '
        'txtValue21
        '
        Me.txtValue21.Location = New System.Drawing.Point(252, 199)
        Me.txtValue21.Name = "txtValue21"
        Me.txtValue21.Size = New System.Drawing.Size(73, 19)
        Me.txtValue21.TabIndex = 58
        Me.txtValue21.Text = "Value"
        '
        'txtValue20
        '
        Me.txtValue20.Location = New System.Drawing.Point(252, 167)
        Me.txtValue20.Name = "txtValue20"
        Me.txtValue20.Size = New System.Drawing.Size(73, 19)
        Me.txtValue20.TabIndex = 57
        Me.txtValue20.Text = "Value"
        '
        'txtValue19
        '
        Me.txtValue19.Location = New System.Drawing.Point(252, 135)
        Me.txtValue19.Name = "txtValue19"
        Me.txtValue19.Size = New System.Drawing.Size(73, 19)
        Me.txtValue19.TabIndex = 56
        Me.txtValue19.Text = "Value"
        '
        'txtValue18
        '
        Me.txtValue18.Location = New System.Drawing.Point(252, 103)
        Me.txtValue18.Name = "txtValue18"
        Me.txtValue18.Size = New System.Drawing.Size(73, 19)
        Me.txtValue18.TabIndex = 55
        Me.txtValue18.Text = "Value"
        '
        'txtValue17
        '
        Me.txtValue17.Location = New System.Drawing.Point(252, 71)
        Me.txtValue17.Name = "txtValue17"
        Me.txtValue17.Size = New System.Drawing.Size(73, 19)
        Me.txtValue17.TabIndex = 54
        Me.txtValue17.Text = "Value"
        '
        'txtValue16
        '
        Me.txtValue16.Location = New System.Drawing.Point(252, 39)
        Me.txtValue16.Name = "txtValue16"
        Me.txtValue16.Size = New System.Drawing.Size(73, 19)
        Me.txtValue16.TabIndex = 53
        Me.txtValue16.Text = "Value"
        '
        'txtValue15
        '
        Me.txtValue15.Location = New System.Drawing.Point(172, 263)
        Me.txtValue15.Name = "txtValue15"
        Me.txtValue15.Size = New System.Drawing.Size(73, 19)
        Me.txtValue15.TabIndex = 52
        Me.txtValue15.Text = "Value"
        '
        'txtValue14
        '
        Me.txtValue14.Location = New System.Drawing.Point(172, 231)
        Me.txtValue14.Name = "txtValue14"
        Me.txtValue14.Size = New System.Drawing.Size(73, 19)
        Me.txtValue14.TabIndex = 51
        Me.txtValue14.Text = "Value"
        '
        'txtValue13
        '
        Me.txtValue13.Location = New System.Drawing.Point(172, 199)
        Me.txtValue13.Name = "txtValue13"
        Me.txtValue13.Size = New System.Drawing.Size(73, 19)
        Me.txtValue13.TabIndex = 50
        Me.txtValue13.Text = "Value"
        '
        'txtValue12
        '
        Me.txtValue12.Location = New System.Drawing.Point(172, 167)
        Me.txtValue12.Name = "txtValue12"
        Me.txtValue12.Size = New System.Drawing.Size(73, 19)
        Me.txtValue12.TabIndex = 49
        Me.txtValue12.Text = "Value"
        '
        'txtValue11
        '
        Me.txtValue11.Location = New System.Drawing.Point(172, 135)
        Me.txtValue11.Name = "txtValue11"
        Me.txtValue11.Size = New System.Drawing.Size(73, 19)
        Me.txtValue11.TabIndex = 48
        Me.txtValue11.Text = "Value"
        '
        'txtValue10
        '
        Me.txtValue10.Location = New System.Drawing.Point(172, 103)
        Me.txtValue10.Name = "txtValue10"
        Me.txtValue10.Size = New System.Drawing.Size(73, 19)
        Me.txtValue10.TabIndex = 47
        Me.txtValue10.Text = "Value"
        '
        'txtValue9
        '
        Me.txtValue9.Location = New System.Drawing.Point(172, 71)
        Me.txtValue9.Name = "txtValue9"
        Me.txtValue9.Size = New System.Drawing.Size(73, 19)
        Me.txtValue9.TabIndex = 46
        Me.txtValue9.Text = "Value"
        '
        'txtValue8
        '
        Me.txtValue8.Location = New System.Drawing.Point(172, 39)
        Me.txtValue8.Name = "txtValue8"
        Me.txtValue8.Size = New System.Drawing.Size(73, 19)
        Me.txtValue8.TabIndex = 45
        Me.txtValue8.Text = "Value"
        '
        'txtValue7
        '
        Me.txtValue7.Location = New System.Drawing.Point(92, 263)
        Me.txtValue7.Name = "txtValue7"
        Me.txtValue7.Size = New System.Drawing.Size(73, 19)
        Me.txtValue7.TabIndex = 44
        Me.txtValue7.Text = "Value"
        '
        'txtValue6
        '
        Me.txtValue6.Location = New System.Drawing.Point(92, 231)
        Me.txtValue6.Name = "txtValue6"
        Me.txtValue6.Size = New System.Drawing.Size(73, 19)
        Me.txtValue6.TabIndex = 43
        Me.txtValue6.Text = "Value"
        '
        'txtValue5
        '
        Me.txtValue5.Location = New System.Drawing.Point(92, 199)
        Me.txtValue5.Name = "txtValue5"
        Me.txtValue5.Size = New System.Drawing.Size(73, 19)
        Me.txtValue5.TabIndex = 42
        Me.txtValue5.Text = "Value"
        '
        'txtValue4
        '
        Me.txtValue4.Location = New System.Drawing.Point(92, 167)
        Me.txtValue4.Name = "txtValue4"
        Me.txtValue4.Size = New System.Drawing.Size(73, 19)
        Me.txtValue4.TabIndex = 41
        Me.txtValue4.Text = "Value"
        '
        'txtValue3
        '
        Me.txtValue3.Location = New System.Drawing.Point(92, 135)
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.Size = New System.Drawing.Size(73, 19)
        Me.txtValue3.TabIndex = 40
        Me.txtValue3.Text = "Value"
        '
        'txtValue2
        '
        Me.txtValue2.Location = New System.Drawing.Point(92, 103)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(73, 19)
        Me.txtValue2.TabIndex = 39
        Me.txtValue2.Text = "Value"
        '
        'txtValue1
        '
        Me.txtValue1.Location = New System.Drawing.Point(92, 71)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(73, 19)
        Me.txtValue1.TabIndex = 38
        Me.txtValue1.Text = "Value"
        '
        'txtValue0
        '
        Me.txtValue0.Location = New System.Drawing.Point(92, 39)
        Me.txtValue0.Name = "txtValue0"
        Me.txtValue0.Size = New System.Drawing.Size(73, 19)
        Me.txtValue0.TabIndex = 37
        Me.txtValue0.Text = "Value"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(4, 39)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(73, 19)
        Me.txtState.TabIndex = 36
        Me.txtState.Text = "State"
        '
        'AxIPLink1
        '
        Me.AxIPLink1.Enabled = True
        Me.AxIPLink1.Location = New System.Drawing.Point(21, 118)
        Me.AxIPLink1.Name = "AxIPLink1"
        Me.AxIPLink1.OcxState = CType(resources.GetObject("AxIPLink1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxIPLink1.Size = New System.Drawing.Size(36, 36)
        Me.AxIPLink1.TabIndex = 71
        Me.AxIPLink1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 290)
        Me.Controls.Add(Me.AxIPLink1)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtValue31)
        Me.Controls.Add(Me.txtValue30)
        Me.Controls.Add(Me.txtValue29)
        Me.Controls.Add(Me.txtValue28)
        Me.Controls.Add(Me.txtValue27)
        Me.Controls.Add(Me.txtValue26)
        Me.Controls.Add(Me.txtValue25)
        Me.Controls.Add(Me.txtValue24)
        Me.Controls.Add(Me.txtValue23)
        Me.Controls.Add(Me.txtValue22)
        Me.Controls.Add(Me.txtValue21)
        Me.Controls.Add(Me.txtValue20)
        Me.Controls.Add(Me.txtValue19)
        Me.Controls.Add(Me.txtValue18)
        Me.Controls.Add(Me.txtValue17)
        Me.Controls.Add(Me.txtValue16)
        Me.Controls.Add(Me.txtValue15)
        Me.Controls.Add(Me.txtValue14)
        Me.Controls.Add(Me.txtValue13)
        Me.Controls.Add(Me.txtValue12)
        Me.Controls.Add(Me.txtValue11)
        Me.Controls.Add(Me.txtValue10)
        Me.Controls.Add(Me.txtValue9)
        Me.Controls.Add(Me.txtValue8)
        Me.Controls.Add(Me.txtValue7)
        Me.Controls.Add(Me.txtValue6)
        Me.Controls.Add(Me.txtValue5)
        Me.Controls.Add(Me.txtValue4)
        Me.Controls.Add(Me.txtValue3)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.txtValue0)
        Me.Controls.Add(Me.txtState)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtValue31 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue30 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue29 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue28 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue27 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue26 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue25 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue24 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue23 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue22 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue21 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue20 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue19 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue18 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue17 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue16 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue15 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue14 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue13 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue12 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue11 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue10 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue9 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue8 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue7 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue6 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue5 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue0 As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents AxIPLink1 As AxIPLINKLib6.AxIPLink

End Class
