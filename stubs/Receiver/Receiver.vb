''' <summary>
''' Stand-in for the communications receiver, so that the program runs and is tested without the
''' device. It reads command lines on standard input and answers on standard output, both ending in
''' CR LF; socat joins it to a pseudo-terminal named like the port. It holds 20 banks of 50 channels
''' with the bank names, and VFO A and B. Its starting memory is the file named by its argument:
''' lines in the receiver's own format, taken as commands.
''' </summary>
Module Receiver
    ' Bank letters in the order of Form4's bank list.
    Private Const Banks As String = "AaBbCcDdEeFfGgHhIiJj"
    Private ReadOnly Names(19) As String
    ' A channel is Nothing while empty, else its values by tag (MP, RF, ST, AU, MD, AT, TM).
    Private ReadOnly Channels(19, 49) As Dictionary(Of String, String)
    ' VFO A and B, their values by tag (RF, ST, AU, MD, AT).
    Private ReadOnly Vfos() As Dictionary(Of String, String) = {NewSettings(), NewSettings()}
    Private VfoInUse As Integer
    Private NoiseLimiter As String = "0"
    Private Afc As String = "0"
    ' The bank and the next channel that MA answers.
    Private DumpBank, DumpNext As Integer

    Sub Main(ByVal args() As String)
        For Each Line In IO.File.ReadAllLines(args(0))
            Handle(Line, IO.TextWriter.Null)
        Next
        Dim Input As String = Console.In.ReadLine()
        Do While Input IsNot Nothing
            Handle(Input, Console.Out)
            Input = Console.In.ReadLine()
        Loop
    End Sub

    Private Function NewSettings() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"MP", "0"}, {"RF", "0030000000"}, {"ST", "000050"},
            {"AU", "1"}, {"MD", "0"}, {"AT", "0"}, {"TM", ""}}
    End Function

    Private Sub Reply(ByVal Out As IO.TextWriter, ByVal Text As String)
        Out.Write(Text & vbCrLf)
        Out.Flush()
    End Sub

    ' Each tag with its value, one space before each: " RF0145500000 ST006250".
    Private Function Tagged(ByVal Settings As Dictionary(Of String, String), ByVal ParamArray Tags() As String) As String
        Tagged = ""
        For Each Tag In Tags
            Tagged &= " " & Tag & Settings(Tag)
        Next
    End Function

    Private Sub Handle(ByVal Line As String, ByVal Out As IO.TextWriter)
        ' TB and MX take the whole line, since a name or a title may hold spaces.
        If Line.StartsWith("TB") Then
            Dim Bank As Integer = Banks.IndexOf(Mid(Line, 3, 1))
            If Line.Length > 3 Then
                Names(Bank) = Mid(Line, 4, 8)
            Else
                Reply(Out, "TB" & Banks(Bank) & (Names(Bank) & "").PadRight(8))
            End If
            Return
        End If
        If Line.StartsWith("MX") Then
            StoreChannel(Line)
            Return
        End If
        For Each Word In Line.Split(" "c)
            Dim Tag As String = Left(Word, 2)
            Dim Value As String = Mid(Word, 3)
            Select Case Tag
                Case "VA"
                    VfoInUse = 0
                Case "VB"
                    VfoInUse = 1
                Case "RF", "ST", "AU", "MD", "AT"
                    Vfos(VfoInUse)(Tag) = Value
                Case "RX"
                    Reply(Out, "V" & "AB"(VfoInUse) & Tagged(Vfos(VfoInUse), "RF", "ST", "AU", "MD", "AT"))
                Case "NL"
                    If Value = "" Then Reply(Out, "NL" & NoiseLimiter) Else NoiseLimiter = Value
                Case "AF"
                    If Value = "" Then Reply(Out, "AF" & Afc) Else Afc = Value
                Case "MA"
                    ' MA with a bank letter starts at its channel 00; MA alone goes on with the next ten.
                    If Value <> "" Then
                        DumpBank = Banks.IndexOf(Value)
                        DumpNext = 0
                    End If
                    For Channel As Integer = DumpNext To Math.Min(DumpNext + 9, 49)
                        Reply(Out, ChannelLine(DumpBank, Channel))
                    Next
                    DumpNext += 10
            End Select
        Next
    End Sub

    ' "MXA05 MP1 RF0145500000 ST006250 AU0 MD1 AT0 TMTOWER" stores channel 05 of bank A, and
    ' "MXA05 ---" empties it. The title is the rest of the line after " TM", twelve characters at most.
    Private Sub StoreChannel(ByVal Line As String)
        Dim Bank As Integer = Banks.IndexOf(Mid(Line, 3, 1))
        Dim Channel As Integer = CInt(Mid(Line, 4, 2))
        If Mid(Line, 7, 3) = "---" Then
            Channels(Bank, Channel) = Nothing
            Return
        End If
        Dim Settings = NewSettings()
        Dim TitleAt As Integer = InStr(Line, " TM")
        If TitleAt > 0 Then
            Settings("TM") = Mid(Line, TitleAt + 3, 12)
            Line = Left(Line, TitleAt - 1)
        End If
        For Each Field In Mid(Line, 7).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Settings(Left(Field, 2)) = Mid(Field, 3)
        Next
        Channels(Bank, Channel) = Settings
    End Sub

    Private Function ChannelLine(ByVal Bank As Integer, ByVal Channel As Integer) As String
        ChannelLine = "MX" & Banks(Bank) & Channel.ToString("00")
        If Channels(Bank, Channel) Is Nothing Then Return ChannelLine & " ---"
        Return ChannelLine & Tagged(Channels(Bank, Channel), "MP", "RF", "ST", "AU", "MD", "AT", "TM")
    End Function
End Module
