Namespace sample
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PanelEventText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AxFAPanelBrowser = New AxPAPANELBROWSERACTIVEXLib6u.AxPAPanelBrowser()
        CType(Me.AxFAPanelBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEventText
        '
        Me.PanelEventText.Location = New System.Drawing.Point(130, 559)
        Me.PanelEventText.Name = "PanelEventText"
        Me.PanelEventText.Size = New System.Drawing.Size(619, 19)
        Me.PanelEventText.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 559)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Panel Event"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(130, 626)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(148, 19)
        Me.TextBox2.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(11, 622)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 27)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "GetVariant"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(130, 593)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(148, 19)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "123"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 589)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "SetVariant"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'AxFAPanelBrowser
        '
        Me.AxFAPanelBrowser.Enabled = True
        Me.AxFAPanelBrowser.Location = New System.Drawing.Point(13, 27)
        Me.AxFAPanelBrowser.Name = "AxFAPanelBrowser"
        Me.AxFAPanelBrowser.OcxState = CType(resources.GetObject("AxFAPanelBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFAPanelBrowser.Size = New System.Drawing.Size(737, 506)
        Me.AxFAPanelBrowser.TabIndex = 13
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 671)
        Me.Controls.Add(Me.AxFAPanelBrowser)
        Me.Controls.Add(Me.PanelEventText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxFAPanelBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelEventText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents AxFAPanelBrowser As AxPAPANELBROWSERACTIVEXLib6u.AxPAPanelBrowser

End Class
End Namespace
