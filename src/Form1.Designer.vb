<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ButtonMode = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ButtonPortB = New System.Windows.Forms.Button()
        Me.ButtonPortC = New System.Windows.Forms.Button()
        Me.ButtonADC = New System.Windows.Forms.Button()
        Me.TextBoxPortB = New System.Windows.Forms.TextBox()
        Me.TextBoxPortC = New System.Windows.Forms.TextBox()
        Me.TextBoxADC = New System.Windows.Forms.TextBox()
        Me.TextBoxCommand = New System.Windows.Forms.TextBox()
        Me.TextBoxReply = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 19200
        Me.SerialPort1.ReadBufferSize = 1024
        Me.SerialPort1.ReadTimeout = 100
        Me.SerialPort1.WriteBufferSize = 1024
        '
        'ButtonMode
        '
        Me.ButtonMode.Location = New System.Drawing.Point(195, 27)
        Me.ButtonMode.Name = "ButtonMode"
        Me.ButtonMode.Size = New System.Drawing.Size(111, 32)
        Me.ButtonMode.TabIndex = 0
        Me.ButtonMode.Text = "モード設定"
        Me.ButtonMode.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(57, 39)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox1.TabIndex = 1
        '
        'ButtonPortB
        '
        Me.ButtonPortB.Enabled = False
        Me.ButtonPortB.Location = New System.Drawing.Point(195, 78)
        Me.ButtonPortB.Name = "ButtonPortB"
        Me.ButtonPortB.Size = New System.Drawing.Size(111, 32)
        Me.ButtonPortB.TabIndex = 2
        Me.ButtonPortB.Text = "ポートB 入力"
        Me.ButtonPortB.UseVisualStyleBackColor = True
        '
        'ButtonPortC
        '
        Me.ButtonPortC.Enabled = False
        Me.ButtonPortC.Location = New System.Drawing.Point(195, 133)
        Me.ButtonPortC.Name = "ButtonPortC"
        Me.ButtonPortC.Size = New System.Drawing.Size(111, 32)
        Me.ButtonPortC.TabIndex = 3
        Me.ButtonPortC.Text = "ポートC 出力"
        Me.ButtonPortC.UseVisualStyleBackColor = True
        '
        'ButtonADC
        '
        Me.ButtonADC.Enabled = False
        Me.ButtonADC.Location = New System.Drawing.Point(195, 187)
        Me.ButtonADC.Name = "ButtonADC"
        Me.ButtonADC.Size = New System.Drawing.Size(111, 32)
        Me.ButtonADC.TabIndex = 4
        Me.ButtonADC.Text = "ADC 入力"
        Me.ButtonADC.UseVisualStyleBackColor = True
        '
        'TextBoxPortB
        '
        Me.TextBoxPortB.Location = New System.Drawing.Point(72, 85)
        Me.TextBoxPortB.Name = "TextBoxPortB"
        Me.TextBoxPortB.Size = New System.Drawing.Size(54, 19)
        Me.TextBoxPortB.TabIndex = 5
        Me.TextBoxPortB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxPortB.WordWrap = False
        '
        'TextBoxPortC
        '
        Me.TextBoxPortC.Location = New System.Drawing.Point(72, 140)
        Me.TextBoxPortC.Name = "TextBoxPortC"
        Me.TextBoxPortC.Size = New System.Drawing.Size(54, 19)
        Me.TextBoxPortC.TabIndex = 6
        Me.TextBoxPortC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxPortC.WordWrap = False
        '
        'TextBoxADC
        '
        Me.TextBoxADC.Location = New System.Drawing.Point(72, 194)
        Me.TextBoxADC.Name = "TextBoxADC"
        Me.TextBoxADC.Size = New System.Drawing.Size(54, 19)
        Me.TextBoxADC.TabIndex = 7
        Me.TextBoxADC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxADC.WordWrap = False
        '
        'TextBoxCommand
        '
        Me.TextBoxCommand.Location = New System.Drawing.Point(43, 267)
        Me.TextBoxCommand.Name = "TextBoxCommand"
        Me.TextBoxCommand.ReadOnly = True
        Me.TextBoxCommand.Size = New System.Drawing.Size(111, 19)
        Me.TextBoxCommand.TabIndex = 8
        Me.TextBoxCommand.WordWrap = False
        '
        'TextBoxReply
        '
        Me.TextBoxReply.Location = New System.Drawing.Point(215, 267)
        Me.TextBoxReply.Name = "TextBoxReply"
        Me.TextBoxReply.ReadOnly = True
        Me.TextBoxReply.Size = New System.Drawing.Size(76, 19)
        Me.TextBoxReply.TabIndex = 9
        Me.TextBoxReply.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 252)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Command"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Reply"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(128, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "( Hex )"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(128, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "( Hex )"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(128, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "( Dec )"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "( 00..FF )"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "( 00..FF )"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "( 0..4095 )"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(65, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "ポート選択"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 307)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxReply)
        Me.Controls.Add(Me.TextBoxCommand)
        Me.Controls.Add(Me.TextBoxADC)
        Me.Controls.Add(Me.TextBoxPortC)
        Me.Controls.Add(Me.TextBoxPortB)
        Me.Controls.Add(Me.ButtonADC)
        Me.Controls.Add(Me.ButtonPortC)
        Me.Controls.Add(Me.ButtonPortB)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ButtonMode)
        Me.Name = "Form1"
        Me.Text = "USBPIO-24 ( RS232C )"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ButtonMode As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonPortB As System.Windows.Forms.Button
    Friend WithEvents ButtonPortC As System.Windows.Forms.Button
    Friend WithEvents ButtonADC As System.Windows.Forms.Button
    Friend WithEvents TextBoxPortB As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPortC As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxADC As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCommand As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxReply As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
