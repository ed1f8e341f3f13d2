''' <summary>
''' Reads and edits a device's memory channels over SerialPort1 with text commands ending in CR LF.
''' Form4_Load opens the port, fills ComboBox1 with the labels of twenty banks and ListBox1 with the
''' fifty channels of bank A. ComboBox1_SelectedIndexChanged and Timer2_Tick reload ListBox1 for the
''' chosen bank, ten channels per request. Picking a ListBox1 row parses its text back into the edit
''' controls, and Button1_Click builds an MX write command from them, then starts Timer2 to read the
''' bank back. Each complete read enables Timer1, whose tick sends EX and clears Label9; the row
''' text layout is shared by the three loaders and the row parser.
''' </summary>
Public Class Form4
    'MEMORY CH. SET
    Private SelectMemoryBankIndex As Integer
    ''' <summary>
    ''' SelectMemoryBank is the bank letter that Button1_Click puts after MX. SelectChannelNo is the
    ''' two-digit channel it writes to, and each reload empties it.
    ''' </summary>
    Private SelectMemoryBank, SelectChannelNo As String

    ''' <summary>
    ''' Runs once on load. Any serial failure from Open onward jumps to Exit0, which shows a message
    ''' and leaves Timer1 off.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim Data0, RecvData, SetComPort, Setspeed As String
        Dim MemData(50) As String
        ' Failing calls don't throw here; they set Err and execution continues, so Err.Number is
        ' tested after the steps that decide success.
        On Error Resume Next

        SetComPort = ""
        Setspeed = ""
        ' Maps the index 0-9 to COM1-COM10, for example 3 gives COM4; any other index leaves
        ' SetComPort empty.
        Select Case ComPortNameIndex
            Case 0
                SetComPort = "COM1"
            Case 1
                SetComPort = "COM2"
            Case 2
                SetComPort = "COM3"
            Case 3
                SetComPort = "COM4"
            Case 4
                SetComPort = "COM5"
            Case 5
                SetComPort = "COM6"
            Case 6
                SetComPort = "COM7"
            Case 7
                SetComPort = "COM8"
            Case 8
                SetComPort = "COM9"
            Case 9
                SetComPort = "COM10"
        End Select

        ' Index 0, 1 or 2 selects 4800, 9600 or 19200 baud; any other index leaves Setspeed empty.
        Select Case ComBaudRateIndex
            Case 0
                Setspeed = "4800"
            Case 1
                Setspeed = "9600"
            Case 2
                Setspeed = "19200"
        End Select

        ' Handshake (XOn/XOff), two stop bits and the read timeout come from the designer; only port
        ' name and speed are set here. Setspeed is a string and is converted to Integer on assignment.
        SerialPort1.PortName = SetComPort
        SerialPort1.BaudRate = Setspeed

        ' Clearing here drops any error from the two property assignments, so the test below
        ' judges Open alone.
        Err.Clear()
        SerialPort1.Open()
        If Err.Number <> 0 Then
            GoTo Exit0
        End If

        ' Asks for the label of each of the twenty banks, sending TB plus the bank letter.
        For I = 0 To 19
            SerialPort1.DiscardInBuffer()
            If Err.Number <> 0 Then
                GoTo Exit0
            End If
            Data0 = ""
            Select Case I
                Case 0
                    Data0 = "A"
                Case 1
                    Data0 = "a"
                Case 2
                    Data0 = "B"
                Case 3
                    Data0 = "b"
                Case 4
                    Data0 = "C"
                Case 5
                    Data0 = "c"
                Case 6
                    Data0 = "D"
                Case 7
                    Data0 = "d"
                Case 8
                    Data0 = "E"
                Case 9
                    Data0 = "e"
                Case 10
                    Data0 = "F"
                Case 11
                    Data0 = "f"
                Case 12
                    Data0 = "G"
                Case 13
                    Data0 = "g"
                Case 14
                    Data0 = "H"
                Case 15
                    Data0 = "h"
                Case 16
                    Data0 = "I"
                Case 17
                    Data0 = "i"
                Case 18
                    Data0 = "J"
                Case 19
                    Data0 = "j"
            End Select
            SerialPort1.Write("TB" & Data0 & vbCr & vbLf)
            ' ReadTo waits for CR LF, at most ReadTimeout (2 s, from the designer). A receiver that
            ' does not answer leaves Err set, and the check at the top of the next pass ends the load.
            RecvData = SerialPort1.ReadTo(vbCr + vbLf)
            ' Items(I) replaces an existing entry and adds none, so ComboBox1 must already hold
            ' twenty items. The label is characters 4 to 11 of the reply, giving entries such as
            ' "B : " followed by eight characters.
            ComboBox1.Items(I) = Data0 & " : " & Mid(RecvData, 4, 8)
        Next I
        ' The selection and SelectMemoryBank are set to bank A because bank A is the one read
        ' next.
        ComboBox1.SelectedIndex = 0
        SelectMemoryBank = "A"
        SelectMemoryBankIndex = 0

        SerialPort1.DiscardInBuffer()
        ' MA with a bank letter starts the listing of that bank. The loop below reads ten lines
        ' per request and sends a bare MA for each further ten.
        SerialPort1.Write("MAA" & vbCr & vbLf)
        If Err.Number <> 0 Then
            GoTo Exit0
        End If

        ' Reads channels 00 to 49; MemData has 51 slots but only 0 to 49 are filled.
        For I = 0 To 49
            Dim Str0, Str1, Str2, Str3, Str4, Str5, Str6, Str7 As String
            MemData(I) = SerialPort1.ReadTo(vbCr + vbLf)
            Str0 = ""
            Str1 = ""
            Str2 = ""
            Str3 = ""
            Str4 = ""
            Str5 = ""
            Str6 = ""
            Str7 = ""
            ' Matched against the command Button1_Click sends, a reply holds MX, the bank letter
            ' and the channel at 4-5, then MP with its flag at 7-9, RF with ten digits from 13,
            ' and ST with six step digits at 26-31. An empty channel has --- at 7-9.
            Str1 = Mid(MemData(I), 4, 2)    'CH
            If Mid(MemData(I), 7, 3) <> "---" Then
                ' Character 9 is the digit after MP: "1" shows ON and any other value shows OFF.
                If Mid(MemData(I), 9, 1) = "1" Then
                    Str2 = "ON "            'Set PASS
                Else
                    Str2 = "OFF"            'Erase PASS
                End If
                ' Keeps only the first eight of the ten frequency digits; Button1_Click appends 00
                ' when writing back.
                Str3 = Mid(MemData(I), 13, 8)   'Frequency
                ' Every step label is padded to six characters, for example 000050 gives "0.05  ",
                ' which keeps the mode column at character 34 of the row. An unknown code leaves
                ' Str4 empty and shifts the later columns six places left.
                Select Case Mid(MemData(I), 26, 6)  'STEP
                    Case "000050"
                        Str4 = "0.05  "
                    Case "000100"
                        Str4 = "0.10  "
                    Case "000200"
                        Str4 = "0.20  "
                    Case "000500"
                        Str4 = "0.50  "
                    Case "001000"
                        Str4 = "1.00  "
                    Case "002000"
                        Str4 = "2.00  "
                    Case "005000"
                        Str4 = "5.00  "
                    Case "006250"
                        Str4 = "6.25  "
                    Case "008330"
                        Str4 = "8.33  "
                    Case "009000"
                        Str4 = "9.00  "
                    Case "010000"
                        Str4 = "10.00 "
                    Case "012500"
                        Str4 = "12.50 "
                    Case "020000"
                        Str4 = "20.00 "
                    Case "025000"
                        Str4 = "25.00 "
                    Case "030000"
                        Str4 = "30.00 "
                    Case "050000"
                        Str4 = "50.00 "
                    Case "100000"
                        Str4 = "100.00"
                End Select
                ' AU, MD, AT and TM are found with InStr instead of fixed positions. If a marker
                ' is absent, InStr returns 0 and the test reads the line's second character.
                If Mid(MemData(I), InStr(MemData(I), "AU") + 2, 1) = "1" Then  'AUT FLG
                    Str5 = "AUT"
                Else
                    ' Digits 0-8 map to three-character mode names in the same order ComboBox4
                    ' lists them after AUT.
                    Select Case Mid(MemData(I), InStr(MemData(I), "MD") + 2, 1)  'FUNC MODE
                        Case "0"
                            Str5 = "WFM"
                        Case "1"
                            Str5 = "NFM"
                        Case "2"
                            Str5 = "AM "
                        Case "3"
                            Str5 = "USB"
                        Case "4"
                            Str5 = "LSB"
                        Case "5"
                            Str5 = "CW "
                        Case "6"
                            Str5 = "SFM"
                        Case "7"
                            Str5 = "WAM"
                        Case "8"
                            Str5 = "NAM"
                    End Select
                End If
                If Mid(MemData(I), InStr(MemData(I), "AT") + 2, 1) = "1" Then  'Attenuator flag
                    Str6 = "ON "
                Else
                    Str6 = "OFF"
                End If
                ' Takes up to twelve title characters after TM.
                Str7 = Mid(MemData(I), InStr(MemData(I), "TM") + 2, 12)    'TITLE
                ' Columns are fixed: channel 1-2, pass 5-7, frequency 10-17, step 20-25, mode
                ' 34-36, attenuator 45-47, title from 53. ListBox1_SelectedIndexChanged reads
                ' exactly these positions, so any padding change must also be made there and in
                ' both other loaders.
                Str0 = Str1 & "  " & Str2 & "  " & Str3 & "  "
                Str0 = Str0 & Str4 & "        " & Str5 & "        "
                Str0 = Str0 & Str6 & "     " & Str7
                ' ListBox1 must already hold fifty rows, because Items(I) only replaces an entry.
                ListBox1.Items(I) = Str0

            Else
                ' Putting --- at characters 5-7 lets the row parser tell an empty channel from a
                ' stored one.
                Str0 = Str1 & "  ---"
                ListBox1.Items(I) = Str0
            End If

            ' After rows 9, 19, 29 and 39, a bare MA asks for the next ten lines; after row 49
            ' nothing is sent because the bank is complete.
            Select Case I Mod 10
                Case 9
                    If I <> 49 Then
                        SerialPort1.Write("MA" & vbCr & vbLf)       'Again data
                        If Err.Number <> 0 Then
                            GoTo Exit0
                        End If
                    End If
            End Select
        Next I
        ' A read that failed in the last ten rows has no "MA" check after it.
        If Err.Number <> 0 Then
            GoTo Exit0
        End If
        ' Timer1 starts only after all fifty rows were read without error.
        Timer1.Enabled = True
        Exit Sub
Exit0:
        ' One message covers every failure, whether from opening, writing or reading.
        MsgBox("AR8600 通信エラー　　　　　　　　　　")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Fires once: it turns itself off, sends EX, drops any unread input, and clears the status
    ''' text that the reload handlers put in Label9.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        SerialPort1.Write("EX" & vbCr & vbLf)
        SerialPort1.DiscardInBuffer()
        Label9.Text = ""        'Title area erase.
    End Sub

    ''' <summary>
    ''' Writes the edited fields to the selected channel of the current bank as one MX command, then
    ''' starts Timer2 to read the bank back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Str0, Str2, Str3, Str4, Str5, Str6 As String
        Dim SendData As String
        On Error Resume Next
        SendData = ""
        ' With no row selected, nothing is sent.
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' Pads the row index to two digits: index 7 gives "07" and index 23 gives "23" through
        ' implicit conversion.
        If ListBox1.SelectedIndex < 10 Then
            SelectChannelNo = "0" & ListBox1.SelectedIndex
        Else
            SelectChannelNo = ListBox1.SelectedIndex
        End If
        'SEND DATA SET
        Str2 = ""
        ' Index 1 sends MP1, matching the ON the loaders show for flag 1.
        Select Case ComboBox2.SelectedIndex
            Case 0
                Str2 = "MP0"
            Case 1
                Str2 = "MP1"
        End Select
        ' TextBox1 holds the eight displayed frequency digits, and appending 00 rebuilds the
        ' ten-digit RF field: 14500000 becomes RF1450000000. The text is sent exactly as typed.
        Str3 = "RF" & TextBox1.Text & "00"

        Str4 = ""
        ' Indexes follow the order of the loaders' step table, so index 0 sends ST000050, which
        ' reads back as 0.05.
        Select Case ComboBox3.SelectedIndex
            Case 0
                Str4 = "ST000050"   '"0.05"
            Case 1
                Str4 = "ST000100"   '"0.10"
            Case 2
                Str4 = "ST000200"   '"0.20"
            Case 3
                Str4 = "ST000500"   '"0.50"
            Case 4
                Str4 = "ST001000"   '"1.00"
            Case 5
                Str4 = "ST002000"   '"2.00"
            Case 6
                Str4 = "ST005000"   '"5.00"
            Case 7
                Str4 = "ST006250"   '"6.25"
            Case 8
                Str4 = "ST008330"   '"8.33"
            Case 9
                Str4 = "ST009000"   '"9.00"
            Case 10
                Str4 = "ST010000"   '"10.0"
            Case 11
                Str4 = "ST012500"   '"12.5"
            Case 12
                Str4 = "ST020000"   '"20.0"
            Case 13
                Str4 = "ST025000"   '"25.0"
            Case 14
                Str4 = "ST030000"   '"30.0"
            Case 15
                Str4 = "ST050000"   '"50.0"
            Case 16
                Str4 = "ST100000"   '"100."
        End Select

        Str5 = ""
        ' Index 0 sends AU1 with no MD field. Indexes 1-9 send AU0 with MD0-MD8, the order the
        ' loaders map to WFM through NAM.
        Select Case ComboBox4.SelectedIndex
            Case 0
                Str5 = "AU1"
            Case 1
                Str5 = "AU0 MD0"  'WFM
            Case 2
                Str5 = "AU0 MD1"  'NFM
            Case 3
                Str5 = "AU0 MD2"
            Case 4
                Str5 = "AU0 MD3"
            Case 5
                Str5 = "AU0 MD4"
            Case 6
                Str5 = "AU0 MD5"
            Case 7
                Str5 = "AU0 MD6"
            Case 8
                Str5 = "AU0 MD7"
            Case 9
                Str5 = "AU0 MD8"  'NAM
        End Select

        Str6 = ""
        ' Index 1 sends AT1, which the loaders show as ON.
        Select Case ComboBox5.SelectedIndex
            Case 0
                Str6 = "AT0" 'Inter Attenuator Off
            Case 1
                Str6 = "AT1" 'Inter Attenuator On
        End Select
        Str0 = "TM" & TextBox2.Text
        ' Example: for bank A, row 3, pass ON, frequency 14500000, step index 0, NFM, attenuator
        ' OFF and title TEST, the command is MXA03 MP1 RF1450000000 ST000050 AU0 MD1 AT0 TMTEST.
        SendData = "MX" & SelectMemoryBank & SelectChannelNo & " " & Str2 & " "
        SendData = SendData & Str3 & " " & Str4 & " "
        SendData = SendData & Str5 & " " & Str6 & " "
        SendData = SendData & Str0
        ' Clearing drops any error raised while building the command, so only the write can lead
        ' to Exit0.
        Err.Clear()
        SerialPort1.Write(SendData & vbCr & vbLf)
        If Err.Number <> 0 Then
            GoTo Exit0
        End If
        ' Timer2_Tick then reloads the bank, so the list shows the values read back after the
        ' write and not the edited fields.
        Timer2.Enabled = True
        Exit Sub
Exit0:
        MsgBox("AR8600 通信エラー　　　　　　　　　　")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The port is closed before the form, so the handlers that use it are no longer reached
        ' with it open.
        SerialPort1.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the edit controls from the selected row's text, not from the device. It depends on the
    ''' column positions the loaders write.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim MemData, Str1, Str2 As String

        MemData = ListBox1.Items(ListBox1.SelectedIndex)

        ' Characters 5-7 hold ON, OFF, or --- for an empty channel.
        If Mid(MemData, 5, 3) <> "---" Then     'Channel Data ?
            If Mid(MemData, 5, 3) = "ON " Then       'SET PASS ON/OFF
                ComboBox2.SelectedIndex = 1
            Else
                ComboBox2.SelectedIndex = 0
            End If
            ' Characters 10-17 are the eight kept frequency digits, which Button1_Click extends
            ' with 00.
            TextBox1.Text = Mid(MemData, 10, 8)  'Frequency Set
            ' The six-character step text at 20-25 maps back to ComboBox3's index. Text that
            ' matches none of the steps leaves the previous selection in place.
            Str1 = Mid(MemData, 20, 6)
            If Str1 = "0.05  " Then         'STEP SET
                ComboBox3.SelectedIndex = 0
            ElseIf Str1 = "0.10  " Then
                ComboBox3.SelectedIndex = 1
            ElseIf Str1 = "0.20  " Then
                ComboBox3.SelectedIndex = 2
            ElseIf Str1 = "0.50  " Then
                ComboBox3.SelectedIndex = 3
            ElseIf Str1 = "1.00  " Then
                ComboBox3.SelectedIndex = 4
            ElseIf Str1 = "2.00  " Then
                ComboBox3.SelectedIndex = 5
            ElseIf Str1 = "5.00  " Then
                ComboBox3.SelectedIndex = 6
            ElseIf Str1 = "6.25  " Then
                ComboBox3.SelectedIndex = 7
            ElseIf Str1 = "8.33  " Then
                ComboBox3.SelectedIndex = 8
            ElseIf Str1 = "9.00  " Then
                ComboBox3.SelectedIndex = 9
            ElseIf Str1 = "10.00 " Then
                ComboBox3.SelectedIndex = 10
            ElseIf Str1 = "12.50 " Then
                ComboBox3.SelectedIndex = 11
            ElseIf Str1 = "20.00 " Then
                ComboBox3.SelectedIndex = 12
            ElseIf Str1 = "25.00 " Then
                ComboBox3.SelectedIndex = 13
            ElseIf Str1 = "30.00 " Then
                ComboBox3.SelectedIndex = 14
            ElseIf Str1 = "50.00 " Then
                ComboBox3.SelectedIndex = 15
            ElseIf Str1 = "100.00" Then
                ComboBox3.SelectedIndex = 16
            End If
            ' The mode text at 34-36 maps to ComboBox4: AUT gives 0 and the named modes give 1-9.
            Str2 = Mid(MemData, 34, 3)
            If Str2 = "AUT" Then            'MODE
                ComboBox4.SelectedIndex = 0
            ElseIf Str2 = "WFM" Then
                ComboBox4.SelectedIndex = 1
            ElseIf Str2 = "NFM" Then
                ComboBox4.SelectedIndex = 2
            ElseIf Str2 = "AM " Then
                ComboBox4.SelectedIndex = 3
            ElseIf Str2 = "USB" Then
                ComboBox4.SelectedIndex = 4
            ElseIf Str2 = "LSB" Then
                ComboBox4.SelectedIndex = 5
            ElseIf Str2 = "CW " Then
                ComboBox4.SelectedIndex = 6
            ElseIf Str2 = "SFM" Then
                ComboBox4.SelectedIndex = 7
            ElseIf Str2 = "WAM" Then
                ComboBox4.SelectedIndex = 8
            ElseIf Str2 = "NAM" Then
                ComboBox4.SelectedIndex = 9
            End If


            ' Characters 45-47 hold ON or OFF, so any text other than ON selects index 0.
            If Mid(MemData, 45, 3) = "ON " Then       'Attenuator On ?
                ComboBox5.SelectedIndex = 1
            Else
                ComboBox5.SelectedIndex = 0
            End If
            ' The title starts at character 53, matching the twelve characters the loaders take
            ' after TM.
            TextBox2.Text = Mid(MemData, 53, 12)

        Else
            ' An empty channel loads defaults: pass OFF, frequency 30000000, the first step, AUT,
            ' attenuator OFF and no title.
            ComboBox2.SelectedIndex = 0
            TextBox1.Text = "30000000"
            ComboBox3.SelectedIndex = 0
            ComboBox4.SelectedIndex = 0
            ComboBox5.SelectedIndex = 0
            TextBox2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Reloads ListBox1 from the bank chosen in ComboBox1, with the same requests and row format as
    ''' Form4_Load.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim Str0, Str1, MemData0, GetData As String
        Dim I As Integer
        Dim Str3, Str4, Str5, Str6, Str7, Str8 As String
        On Error Resume Next

        ' This status text stays until Timer1_Tick clears it, and Timer1 starts only after a
        ' complete read.
        Label9.Text = "処理中"
        ' With the selection and SelectChannelNo cleared, Button1_Click sends nothing until a row
        ' of the new bank is picked.
        ListBox1.ClearSelected()
        SelectChannelNo = ""

        Str0 = ""
        ' Uses the same index-to-letter table as Form4_Load, so index 5 requests bank c.
        SelectMemoryBankIndex = ComboBox1.SelectedIndex
        Select Case SelectMemoryBankIndex
            Case 0
                Str0 = "A"
            Case 1
                Str0 = "a"
            Case 2
                Str0 = "B"
            Case 3
                Str0 = "b"
            Case 4
                Str0 = "C"
            Case 5
                Str0 = "c"
            Case 6
                Str0 = "D"
            Case 7
                Str0 = "d"
            Case 8
                Str0 = "E"
            Case 9
                Str0 = "e"
            Case 10
                Str0 = "F"
            Case 11
                Str0 = "f"
            Case 12
                Str0 = "G"
            Case 13
                Str0 = "g"
            Case 14
                Str0 = "H"
            Case 15
                Str0 = "h"
            Case 16
                Str0 = "I"
            Case 17
                Str0 = "i"
            Case 18
                Str0 = "J"
            Case 19
                Str0 = "j"
        End Select
        SelectMemoryBank = Str0


        ' Clears errors left from earlier handlers, so only this request and its reads decide the
        ' outcome.
        Err.Clear()
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("MA" & Str0 & vbCr & vbLf)
        If Err.Number <> 0 Then
            GoTo Exit0
        End If

        For I = 0 To 49
            ' Same reply layout as in Form4_Load: channel at 4-5, flag at 9, frequency from 13,
            ' step at 26-31.
            MemData0 = SerialPort1.ReadTo(vbCr + vbLf)
            Str1 = ""
            Str3 = ""
            Str4 = ""
            Str5 = ""
            Str6 = ""
            Str7 = ""
            Str8 = ""
            GetData = ""
            Str3 = Mid(MemData0, 4, 2)    'CH
            If Mid(MemData0, 7, 3) <> "---" Then
                If Mid(MemData0, 9, 1) = "1" Then
                    Str4 = "ON "            'Set PASS
                Else
                    Str4 = "OFF"            'Erase PASS
                End If
                Str5 = Mid(MemData0, 13, 8)   'Frequency
                Select Case Mid(MemData0, 26, 6)  'STEP
                    Case "000050"
                        Str6 = "0.05  "
                    Case "000100"
                        Str6 = "0.10  "
                    Case "000200"
                        Str6 = "0.20  "
                    Case "000500"
                        Str6 = "0.50  "
                    Case "001000"
                        Str6 = "1.00  "
                    Case "002000"
                        Str6 = "2.00  "
                    Case "005000"
                        Str6 = "5.00  "
                    Case "006250"
                        Str6 = "6.25  "
                    Case "008330"
                        Str6 = "8.33  "
                    Case "009000"
                        Str6 = "9.00  "
                    Case "010000"
                        Str6 = "10.00 "
                    Case "012500"
                        Str6 = "12.50 "
                    Case "020000"
                        Str6 = "20.00 "
                    Case "025000"
                        Str6 = "25.00 "
                    Case "030000"
                        Str6 = "30.00 "
                    Case "050000"
                        Str6 = "50.00 "
                    Case "100000"
                        Str6 = "100.00"
                End Select
                If Mid(MemData0, InStr(MemData0, "AU") + 2, 1) = "1" Then  'AUT FLG
                    Str7 = "AUT"
                Else
                    Select Case Mid(MemData0, InStr(MemData0, "MD") + 2, 1)  'FUNC MODE
                        Case "0"
                            Str7 = "WFM"
                        Case "1"
                            Str7 = "NFM"
                        Case "2"
                            Str7 = "AM "
                        Case "3"
                            Str7 = "USB"
                        Case "4"
                            Str7 = "LSB"
                        Case "5"
                            Str7 = "CW "
                        Case "6"
                            Str7 = "SFM"
                        Case "7"
                            Str7 = "WAM"
                        Case "8"
                            Str7 = "NAM"
                    End Select
                End If
                If Mid(MemData0, InStr(MemData0, "AT") + 2, 1) = "1" Then  'Attenuator flag
                    Str8 = "ON "
                Else
                    Str8 = "OFF"
                End If
                GetData = Mid(MemData0, InStr(MemData0, "TM") + 2, 12)    'TITLE
                Str1 = Str3 & "  " & Str4 & "  " & Str5 & "  "
                Str1 = Str1 & Str6 & "        " & Str7 & "        "
                Str1 = Str1 & Str8 & "     " & GetData
                ListBox1.Items(I) = Str1

            Else
                Str1 = Str3 & "  ---"
                ListBox1.Items(I) = Str1
            End If

            ' Sends a bare MA for the next ten lines after rows 9, 19, 29 and 39; none is sent
            ' after row 49.
            Select Case I Mod 10
                Case 9
                    If I <> 49 Then
                        SerialPort1.Write("MA" & vbCr & vbLf)       'Again data
                        If Err.Number <> 0 Then
                            GoTo Exit0
                        End If
                    End If
            End Select
        Next I
        ' Catches a read that failed in the last ten rows, which no MA check follows.
        If Err.Number <> 0 Then
            GoTo Exit0
        End If
        Timer1.Enabled = True
        Exit Sub
Exit0:
        MsgBox("AR8600 通信エラー　　　　　　　　　　")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Fires once after Button1_Click. It reloads the current bank like
    ''' ComboBox1_SelectedIndexChanged, with one added step that skips a stray line.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim Str0, Str1, MemData0, GetData As String
        Dim I As Integer
        Dim Str3, Str4, Str5, Str6, Str7, Str8 As String
        Timer2.Enabled = False
        On Error Resume Next
        'Setting Data Check.
        Label9.Text = "処理中"
        ListBox1.ClearSelected()
        SelectChannelNo = ""

        Str0 = ""
        ' Uses the bank still selected in ComboBox1, so this reads the same bank Button1_Click
        ' wrote to.
        SelectMemoryBankIndex = ComboBox1.SelectedIndex
        Select Case SelectMemoryBankIndex
            Case 0
                Str0 = "A"
            Case 1
                Str0 = "a"
            Case 2
                Str0 = "B"
            Case 3
                Str0 = "b"
            Case 4
                Str0 = "C"
            Case 5
                Str0 = "c"
            Case 6
                Str0 = "D"
            Case 7
                Str0 = "d"
            Case 8
                Str0 = "E"
            Case 9
                Str0 = "e"
            Case 10
                Str0 = "F"
            Case 11
                Str0 = "f"
            Case 12
                Str0 = "G"
            Case 13
                Str0 = "g"
            Case 14
                Str0 = "H"
            Case 15
                Str0 = "h"
            Case 16
                Str0 = "I"
            Case 17
                Str0 = "i"
            Case 18
                Str0 = "J"
            Case 19
                Str0 = "j"
        End Select
        SelectMemoryBank = Str0

        Err.Clear()
        ' Input still buffered from the write is dropped before the listing is requested.
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("MA" & Str0 & vbCr & vbLf)
        If Err.Number <> 0 Then
            GoTo Exit0
        End If

        For I = 0 To 49
            MemData0 = SerialPort1.ReadTo(vbCr + vbLf)
            ' A line that does not start with MX is discarded, and the next line is read in its
            ' place, at most once per row.
            If Mid(MemData0, 1, 2) <> "MX" Then
                MemData0 = SerialPort1.ReadTo(vbCr + vbLf)
            End If

            Str1 = ""
            Str3 = ""
            Str4 = ""
            Str5 = ""
            Str6 = ""
            Str7 = ""
            Str8 = ""
            GetData = ""
            Str3 = Mid(MemData0, 4, 2)    'CH
            If Mid(MemData0, 7, 3) <> "---" Then
                If Mid(MemData0, 9, 1) = "1" Then
                    Str4 = "ON "            'Set PASS
                Else
                    Str4 = "OFF"            'Erase PASS
                End If
                Str5 = Mid(MemData0, 13, 8)   'Frequency
                Select Case Mid(MemData0, 26, 6)  'STEP
                    Case "000050"
                        Str6 = "0.05  "
                    Case "000100"
                        Str6 = "0.10  "
                    Case "000200"
                        Str6 = "0.20  "
                    Case "000500"
                        Str6 = "0.50  "
                    Case "001000"
                        Str6 = "1.00  "
                    Case "002000"
                        Str6 = "2.00  "
                    Case "005000"
                        Str6 = "5.00  "
                    Case "006250"
                        Str6 = "6.25  "
                    Case "008330"
                        Str6 = "8.33  "
                    Case "009000"
                        Str6 = "9.00  "
                    Case "010000"
                        Str6 = "10.00 "
                    Case "012500"
                        Str6 = "12.50 "
                    Case "020000"
                        Str6 = "20.00 "
                    Case "025000"
                        Str6 = "25.00 "
                    Case "030000"
                        Str6 = "30.00 "
                    Case "050000"
                        Str6 = "50.00 "
                    Case "100000"
                        Str6 = "100.00"
                End Select
                If Mid(MemData0, InStr(MemData0, "AU") + 2, 1) = "1" Then  'AUT FLG
                    Str7 = "AUT"
                Else
                    Select Case Mid(MemData0, InStr(MemData0, "MD") + 2, 1)  'FUNC MODE
                        Case "0"
                            Str7 = "WFM"
                        Case "1"
                            Str7 = "NFM"
                        Case "2"
                            Str7 = "AM "
                        Case "3"
                            Str7 = "USB"
                        Case "4"
                            Str7 = "LSB"
                        Case "5"
                            Str7 = "CW "
                        Case "6"
                            Str7 = "SFM"
                        Case "7"
                            Str7 = "WAM"
                        Case "8"
                            Str7 = "NAM"
                    End Select
                End If
                If Mid(MemData0, InStr(MemData0, "AT") + 2, 1) = "1" Then  'Attenuator flag
                    Str8 = "ON "
                Else
                    Str8 = "OFF"
                End If
                GetData = Mid(MemData0, InStr(MemData0, "TM") + 2, 12)    'TITLE
                Str1 = Str3 & "  " & Str4 & "  " & Str5 & "  "
                Str1 = Str1 & Str6 & "        " & Str7 & "        "
                Str1 = Str1 & Str8 & "     " & GetData
                ListBox1.Items(I) = Str1

            Else
                Str1 = Str3 & "  ---"
                ListBox1.Items(I) = Str1
            End If

            ' Same ten-line paging as the other loaders: a bare MA after rows 9, 19, 29 and 39.
            Select Case I Mod 10
                Case 9
                    If I <> 49 Then
                        SerialPort1.Write("MA" & vbCr & vbLf)       'Again data
                        If Err.Number <> 0 Then
                            GoTo Exit0
                        End If
                    End If
            End Select
        Next I
        If Err.Number <> 0 Then
            GoTo Exit0
        End If
        ' Starts Timer1 so its tick clears the status text and sends EX, as after the other loads.
        Timer1.Enabled = True
        Exit Sub
Exit0:
        MsgBox("AR8600 通信エラー　　　　　　　　　　")
        Exit Sub
    End Sub

End Class
