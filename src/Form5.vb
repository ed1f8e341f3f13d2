''' <summary>
''' Controls a receiver over a serial port using text commands that each end in CR LF. Load opens
''' SerialPort1 from the shared ComPortNameIndex and ComBaudRateIndex values, then selects the first
''' ComboBox1 entry. That selection triggers a handler that sends a selection command and queries
''' the unit with RX, NL and AF, loading the replies into TextBox1 and ComboBox2 through ComboBox6.
''' Button1 and the other combo boxes each send one setting command. Every successful send arms
''' Timer1, whose tick sends EX and empties the input buffer. Handlers run under On Error Resume
''' Next and check Err.Number after writing, showing the communication-error box and stopping if it
''' is set.
''' </summary>
Public Class Form5

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Under Resume Next, a failure in the PortName or BaudRate assignment below does not stop
        ' the method; Err is cleared before Open, so only an Open failure is reported.
        On Error Resume Next
        Label8.Text = ""

        Dim Baudrate As String
        Dim ComNo As String

        ComNo = ""
        Baudrate = ""
        ' Indexes 0 to 9 map to COM1 to COM10, so index 2 gives "COM3"; any other index leaves
        ' ComNo empty, and Open then fails.
        Select Case ComPortNameIndex
            Case 0
                ComNo = "COM1"
            Case 1
                ComNo = "COM2"
            Case 2
                ComNo = "COM3"
            Case 3
                ComNo = "COM4"
            Case 4
                ComNo = "COM5"
            Case 5
                ComNo = "COM6"
            Case 6
                ComNo = "COM7"
            Case 7
                ComNo = "COM8"
            Case 8
                ComNo = "COM9"
            Case 9
                ComNo = "COM10"
        End Select
        ' Indexes 0, 1 and 2 give 4800, 9600 and 19200; any other index leaves Baudrate empty,
        ' CInt("") raises an error that is skipped, and the port keeps its designer baud rate.
        Select Case ComBaudRateIndex
            Case 0
                Baudrate = "4800"
            Case 1
                Baudrate = "9600"
            Case 2
                Baudrate = "19200"
        End Select

        SerialPort1.PortName = ComNo
        SerialPort1.BaudRate = CInt(Baudrate)

        Err.Clear()
        SerialPort1.Open()
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        ' Not reached when Open fails, so ComboBox1 keeps any earlier index; the other handlers
        ' use an index of -1 to skip sending.
        ComboBox1.SelectedIndex = 0

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next

        ' A ComboBox1 index of -1 means no selection has been made yet, so nothing is sent.
        If ComboBox1.SelectedIndex = -1 Then Exit Sub

        Dim Strdata As String
        ' Two zeros are appended to whatever TextBox1 holds, without checking it; "12345678" is
        ' sent as "RF1234567800" followed by CR LF.
        Strdata = TextBox1.Text & "00"
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("RF" & Strdata & vbCrLf)
        ' Err can come from DiscardInBuffer or from Write, for example when the port is not open.
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Timer1.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SerialPort1.Close()
        Me.Close()
        Exit Sub
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so each arming produces a single tick; EX is sent, and the
        ' input is then discarded so any reply does not reach a later ReadTo.
        Timer1.Enabled = False
        SerialPort1.Write("EX" & vbCrLf)
        SerialPort1.DiscardInBuffer()
        Label8.Text = ""
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next

        Dim Strdatas As String
        Dim Strdata As String

        Dim Str3 As String
        Dim Str1 As String

        Strdatas = ""

        ' Indexes 0, 1 and 2 send VF, VA and VB; any other index sends a bare CR LF.
        Select Case ComboBox1.SelectedIndex
            Case 0
                Strdatas = "VF"
            Case 1
                Strdatas = "VA"
            Case 2
                Strdatas = "VB"
        End Select

        ' The buffer is emptied before each command so that the following ReadTo sees only the
        ' reply to this command.
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If

        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("RX" & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        ' If the first line read does not start with "V", it is skipped and the next line is used.
        ' A second non-matching line is parsed anyway.
        Strdata = SerialPort1.ReadTo(vbCrLf)
        Str3 = Mid(Strdata, 1, 1)
        If Str3 <> "V" Then
            Strdata = SerialPort1.ReadTo(vbCrLf)
        End If
        ' A receiver that does not answer within ReadTimeout (2 s, from the designer) is an error.
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If

        ' Mid is 1-based, so this copies characters 6 through 13 of the reply.
        TextBox1.Text = Mid(Strdata, 6, 8)

        ' Characters 19 through 24 are matched against the same strings that ComboBox2's handler
        ' sends after "ST", so both tables must stay in step. An unmatched value leaves ComboBox2
        ' unchanged. Setting SelectedIndex here, and on ComboBox3 through ComboBox6 below, runs
        ' their change handlers when the index changes, which writes each setting back to the
        ' receiver.
        Select Case Mid(Strdata, 19, 6)
            Case "000050"
                ComboBox2.SelectedIndex = 0
            Case "000100"
                ComboBox2.SelectedIndex = 1
            Case "000200"
                ComboBox2.SelectedIndex = 2
            Case "000500"
                ComboBox2.SelectedIndex = 3
            Case "001000"
                ComboBox2.SelectedIndex = 4
            Case "002000"
                ComboBox2.SelectedIndex = 5
            Case "005000"
                ComboBox2.SelectedIndex = 6
            Case "006250"
                ComboBox2.SelectedIndex = 7
            Case "008330"
                ComboBox2.SelectedIndex = 8
            Case "009000"
                ComboBox2.SelectedIndex = 9
            Case "010000"
                ComboBox2.SelectedIndex = 10
            Case "012500"
                ComboBox2.SelectedIndex = 11
            Case "020000"
                ComboBox2.SelectedIndex = 12
            Case "025000"
                ComboBox2.SelectedIndex = 13
            Case "030000"
                ComboBox2.SelectedIndex = 14
            Case "050000"
                ComboBox2.SelectedIndex = 15
            Case "100000"
                ComboBox2.SelectedIndex = 16
        End Select
        ' InStr returns 0 when "AU" is absent, so Mid then reads character 2 of the reply. A "1"
        ' after AU selects index 0; otherwise the MD digit 0 to 8 selects index 1 to 9, and any
        ' other digit leaves ComboBox3 unchanged.
        Str1 = Mid(Strdata, (InStr(Strdata, "AU") + 2), 1)
        If Str1 = "1" Then
            ComboBox3.SelectedIndex = 0
        Else
            Str1 = Mid(Strdata, (InStr(Strdata, "MD") + 2), 1)
            Select Case Str1
                Case "0"
                    ComboBox3.SelectedIndex = 1
                Case "1"
                    ComboBox3.SelectedIndex = 2
                Case "2"
                    ComboBox3.SelectedIndex = 3
                Case "3"
                    ComboBox3.SelectedIndex = 4
                Case "4"
                    ComboBox3.SelectedIndex = 5
                Case "5"
                    ComboBox3.SelectedIndex = 6
                Case "6"
                    ComboBox3.SelectedIndex = 7
                Case "7"
                    ComboBox3.SelectedIndex = 8
                Case "8"
                    ComboBox3.SelectedIndex = 9
            End Select
        End If
        ' Only "1" after AT selects index 1; any other character, including a missing AT, selects
        ' index 0.
        Str1 = Mid(Strdata, (InStr(Strdata, "AT") + 2), 1)
        If Str1 = "1" Then
            ComboBox4.SelectedIndex = 1
        Else
            ComboBox4.SelectedIndex = 0
        End If

        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("NL" & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        ' Uses the same two-read pattern as RX, checking a two-character prefix this time.
        Strdata = SerialPort1.ReadTo(vbCrLf)
        Str3 = Mid(Strdata, 1, 2)
        If Str3 <> "NL" Then Strdata = SerialPort1.ReadTo(vbCrLf)

        ' As with AU, a missing "NL" makes InStr return 0, so character 2 is tested instead.
        Str1 = Mid(Strdata, (InStr(Strdata, "NL") + 2), 1)
        If Str1 = "1" Then
            ComboBox5.SelectedIndex = 1
        Else
            ComboBox5.SelectedIndex = 0
        End If
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("AF" & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Strdata = SerialPort1.ReadTo(vbCrLf)
        Str3 = Mid(Strdata, 1, 2)
        If Str3 <> "AF" Then Strdata = SerialPort1.ReadTo(vbCrLf)

        ' Only "1" after AF selects index 1; any other character selects index 0.
        Str1 = Mid(Strdata, (InStr(Strdata, "AF") + 2), 1)
        If Str1 = "1" Then
            ComboBox6.SelectedIndex = 1
        Else
            ComboBox6.SelectedIndex = 0
        End If

        ' Arming the timer here sends EX only after the full query sequence has finished.
        Timer1.Enabled = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim Strdatas As String

        Strdatas = ""

        ' Index n sends the string that the ComboBox1 parser maps back to index n, so 7 sends
        ' "ST006250". An index outside 0 to 16 sends a bare CR LF.
        Select Case ComboBox2.SelectedIndex
            Case 0
                Strdatas = "ST000050"
            Case 1
                Strdatas = "ST000100"
            Case 2
                Strdatas = "ST000200"
            Case 3
                Strdatas = "ST000500"
            Case 4
                Strdatas = "ST001000"
            Case 5
                Strdatas = "ST002000"
            Case 6
                Strdatas = "ST005000"
            Case 7
                Strdatas = "ST006250"
            Case 8
                Strdatas = "ST008330"
            Case 9
                Strdatas = "ST009000"
            Case 10
                Strdatas = "ST010000"
            Case 11
                Strdatas = "ST012500"
            Case 12
                Strdatas = "ST020000"
            Case 13
                Strdatas = "ST025000"
            Case 14
                Strdatas = "ST030000"
            Case 15
                Strdatas = "ST050000"
            Case 16
                Strdatas = "ST100000"
        End Select
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Timer1.Enabled = True

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim Strdatas As String

        Strdatas = ""

        ' Index 0 sends AU1 alone. Indexes 1 to 9 send AU0 plus the MD digit one lower, so index 4
        ' sends "AU0 MD3", mirroring the ComboBox1 parser.
        Select Case ComboBox3.SelectedIndex
            Case 0
                Strdatas = "AU1"
            Case 1
                Strdatas = "AU0 MD0"
            Case 2
                Strdatas = "AU0 MD1"
            Case 3
                Strdatas = "AU0 MD2"
            Case 4
                Strdatas = "AU0 MD3"
            Case 5
                Strdatas = "AU0 MD4"
            Case 6
                Strdatas = "AU0 MD5"
            Case 7
                Strdatas = "AU0 MD6"
            Case 8
                Strdatas = "AU0 MD7"
            Case 9
                Strdatas = "AU0 MD8"

        End Select
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Timer1.Enabled = True

    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim Strdatas As String

        Strdatas = ""

        ' Index 0 sends AT0 and index 1 sends AT1, the reverse of the ComboBox1 parser's rule that
        ' "1" means index 1.
        Select Case ComboBox4.SelectedIndex
            Case 0
                Strdatas = "AT0"
            Case 1
                Strdatas = "AT1"

        End Select
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Timer1.Enabled = True

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim Strdatas As String

        Strdatas = ""

        ' Index 0 sends NL0 and index 1 sends NL1, matching the ComboBox1 parser's rule that "1"
        ' means index 1.
        Select Case ComboBox5.SelectedIndex
            Case 0
                Strdatas = "NL0"
            Case 1
                Strdatas = "NL1"
        End Select
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        Timer1.Enabled = True

    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim Strdatas As String

        Strdatas = ""

        ' Index 0 sends AF0 and index 1 sends AF1, matching the ComboBox1 parser's rule that "1"
        ' means index 1.
        Select Case ComboBox6.SelectedIndex
            Case 0
                Strdatas = "AF0"
            Case 1
                Strdatas = "AF1"
        End Select
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write(Strdatas & vbCrLf)
        If Err.Number <> 0 Then
            MsgBox("AR8600 通信エラー" + "　　　　　　　　　　")
            Exit Sub
        End If
        ' Each setting change re-arms Timer1, so EX follows about one timer interval after the
        ' last command.
        Timer1.Enabled = True

    End Sub
End Class
