''' <summary>
''' Drives a USBPIO-24 board in RS-232C mode by sending CR-terminated text commands over SerialPort1
''' and showing each command and its one-line reply in text boxes. ButtonMode must be clicked first:
''' it opens the chosen COM port, sends the mode command, then configures port B and then port C. It
''' enables the ADC, port B and port C buttons only as each step's reply begins with "OK". The other
''' handlers reuse the already open port, read replies through GetReply, and take hex digits from
''' fixed offsets in the reply.
''' </summary>
Public Class Form1

    ' USBPIO-24 
    ' ( RS-232C モード )

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The port list is fixed at COM1 to COM8, and index 0 preselects COM1 until the user picks
        ' another.
        ComboBox1.Items.Add("COM1")
        ComboBox1.Items.Add("COM2")
        ComboBox1.Items.Add("COM3")
        ComboBox1.Items.Add("COM4")
        ComboBox1.Items.Add("COM5")
        ComboBox1.Items.Add("COM6")
        ComboBox1.Items.Add("COM7")
        ComboBox1.Items.Add("COM8")
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub ButtonMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMode.Click

        Dim s As String
        Dim res As String

        ' ポートのオープン
        If SerialPort1.IsOpen = False Then
            ' Settings are applied only while the port is closed, so a later click reuses the open
            ' port and ignores a changed selection. NewLine set to CR is what lets ReadLine in
            ' GetReply end each reply.
            SerialPort1.NewLine = vbCr ' 改行コード( CR )
            SerialPort1.PortName = ComboBox1.Text
            SerialPort1.Encoding = System.Text.Encoding.GetEncoding("shift-jis")

            ' If Open throws, the message is shown and no command is sent.
            Try
                SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End If

        ' モードコマンド
        s = "MD01" + vbCr
        TextBoxCommand.Text = s ' ( for Information Only )
        SerialPort1.Write(s)

        ' 返信の取り込み
        res = GetReply()
        ' After a failed read res is Nothing; Len returns 0 for it, and OrElse then skips
        ' Substring, so this counts as a mode error.
        TextBoxReply.Text = res

        ' OK を返信しているか
        If Len(res) < 2 OrElse res.Substring(0, 2) <> "OK" Then
            MessageBox.Show("モード設定エラー", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Start ADC
        ButtonADC.Enabled = True

        ' ButtonADC stays enabled even if the port B or port C setup below fails. Each setup step
        ' returns on its own error, so port C is configured only after port B succeeds.
        System.Threading.Thread.Sleep(500)

        ' ポートＢの設定
        s = "PD01FF" + vbCr ' port b のビット設定

        ' After this succeeds, ButtonPortB reads this port with a PI command, while ButtonPortC
        ' writes port C with a PO command.
        TextBoxCommand.Text = s
        SerialPort1.Write(s)

        ' 返信の取り込み
        res = GetReply()
        TextBoxReply.Text = res

        If Len(res) >= 2 AndAlso res.Substring(0, 2) = "OK" Then
            ButtonPortB.Enabled = True
        Else
            MessageBox.Show("ポートB 設定エラー", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        System.Threading.Thread.Sleep(500)

        ' ポートＣの設定
        s = "PD0200" + vbCr

        ' 同上
        TextBoxCommand.Text = s
        SerialPort1.Write(s)

        res = GetReply()
        TextBoxReply.Text = res

        If Len(res) >= 2 AndAlso res.Substring(0, 2) = "OK" Then
            ButtonPortC.Enabled = True
        Else
            MessageBox.Show("ポートC 設定エラー", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Returns one CR-terminated line. If ReadLine throws, for example on a timeout, it shows the
    ''' message and returns Nothing, so every caller must handle Nothing.
    ''' </summary>
    Private Function GetReply() As String
        GetReply = Nothing

        Try
            GetReply = SerialPort1.ReadLine
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub ButtonPortB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortB.Click

        Dim s As String
        Dim res As String

        s = "PI01" + vbCr

        ' USBPIO24Test : Read Portb
        TextBoxCommand.Text = s
        SerialPort1.Write(s)

        ' ポート入力値を取り込む
        res = GetReply()
        TextBoxReply.Text = res
        ' Port B's two hex digits are at index 4; a reply shorter than 6 characters (Nothing after a
        ' timeout) leaves port B as it was.
        If Len(res) < 6 Then Return
        TextBoxPortB.Text = res.Substring(4, 2)
    End Sub

    Private Sub ButtonPortC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortC.Click

        Dim s As String
        Dim res As String

        ' Uppercasing first lets IsHex accept lowercase input: "3c" becomes "3C" and is sent as
        ' "PO023C".
        TextBoxPortC.Text = TextBoxPortC.Text.ToUpper

        If IsHex(TextBoxPortC.Text) = False Then
            MessageBox.Show("２桁のヘキサ値を入力してください", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' 入力値の下１バイトを出力する
        s = "PO02" + TextBoxPortC.Text + vbCr

        ' USBPIO24Test : Portc Output 
        TextBoxCommand.Text = s
        SerialPort1.Write(s)

        res = GetReply()
        ' The reply is only displayed and is not checked for OK.
        TextBoxReply.Text = res
    End Sub

    Private Sub ButtonADC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonADC.Click

        Dim s As String
        Dim res As String
        Dim intVal As Integer
        Dim strVal As String

        ' USBPIO24Test : ADC input
        ' リード 4095MAX
        s = "AD00" + vbCr
        TextBoxCommand.Text = s ' ( for Information Only )
        SerialPort1.Write(s)

        ' 返信の取り込み
        res = GetReply()
        TextBoxReply.Text = res

        ' The four hex digits of the reading are at index 4; a reply shorter than 8 characters
        ' (Nothing after a timeout) leaves the ADC reading as it was.
        If Len(res) < 8 Then Return
        strVal = res.Substring(4, 4)
        ' For example, "0FFF" becomes "&H0FFF", which Val reads as 4095, the maximum stated above.
        intVal = CInt(Val("&H" + strVal))

        ' 結果を表示
        TextBoxADC.Text = intVal.ToString

    End Sub

    ''' <summary>
    ''' Returns True only for exactly two characters, each 0-9 (&amp;H30-&amp;H39) or uppercase A-F
    ''' (&amp;H41-&amp;H46). For example, "1G" fails because "G" is &amp;H47.
    ''' </summary>
    Private Function IsHex(ByVal str As String) As Boolean

        Dim code As Integer

        ' 桁数が異なっていたら終了
        If str.Length <> 2 Then
            Return False
        End If

        For i As Integer = 0 To 1
            code = Asc(str.Chars(i))

            ' 数字とアルファベットの大文字以外だったら終了
            If code < &H30 Or (code > &H39 And code < &H41) Or code > &H46 Then
                Return False
            End If
        Next

        Return True

    End Function

End Class
