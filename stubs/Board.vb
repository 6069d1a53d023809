' Stand-in for the USBPIO-24 board, which these machines lack. It reads CR-ended commands on standard
' input and answers each, ended by CR, on standard output from its own state. Its command line gives
' the levels on port B's pins (two hex digits) and the reading of ADC channel 00 (0..4095).
Module Board

    Private ReadOnly PinLevels As New Dictionary(Of String, Integer)
    Private ReadOnly Directions As New Dictionary(Of String, Integer)
    Private ReadOnly Latches As New Dictionary(Of String, Integer)
    Private ReadOnly Readings As New Dictionary(Of String, Integer)
    Private Mode As String

    Sub Main(ByVal args As String())
        PinLevels("01") = Convert.ToInt32(args(0), 16)
        Readings("00") = CInt(args(1))
        Console.Error.WriteLine("board ready: port B pins " + args(0) + ", ADC 00 reading " + args(1))

        Dim command As New System.Text.StringBuilder
        Do
            Dim c As Integer = Console.In.Read()
            If c < 0 Then Exit Do
            If c = 13 Then
                Console.Out.Write(Answer(command.ToString()) + vbCr)
                Console.Out.Flush()
                command.Clear()
            ElseIf c <> 10 Then
                command.Append(ChrW(c))
            End If
        Loop
    End Sub

    ' A reply is OK, the command's two-digit port or channel, then its data; NG for what it does not know.
    Private Function Answer(ByVal command As String) As String
        If command.Length < 4 Then Return "NG"
        Dim number As String = command.Substring(2, 2)
        Dim data As String = command.Substring(4)
        Dim value As Integer

        Select Case command.Substring(0, 2)
            Case "MD"
                Mode = number
            Case "PD", "PO"
                If data.Length <> 2 OrElse Not Integer.TryParse(data, Globalization.NumberStyles.HexNumber, Nothing, value) Then Return "NG"
                If command.StartsWith("PD") Then
                    Directions(number) = value ' a 1 bit is an input
                Else
                    Latches(number) = value
                    Console.Error.WriteLine("port " + number + " output " + data)
                End If
            Case "PI"
                ' Input bits show the levels outside drive onto the pins, output bits the latched level.
                Dim inputs As Integer = Find(Directions, number)
                Return "OK" + number + ((Find(PinLevels, number) And inputs) Or (Find(Latches, number) And Not inputs And &HFF)).ToString("X2")
            Case "AD"
                Return "OK" + number + Find(Readings, number).ToString("X4")
            Case Else
                Return "NG"
        End Select
        Return "OK" + number
    End Function

    Private Function Find(ByVal values As Dictionary(Of String, Integer), ByVal number As String) As Integer
        Dim value As Integer
        values.TryGetValue(number, value)
        Return value
    End Function

End Module
