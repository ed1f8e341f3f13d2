''' <summary>
''' Checks that the port and speed chosen in the main window reach each dialog it opens. It also
''' checks that a port or receiver that fails shows an error message in each dialog instead of
''' leaving the dialog waiting. Every test here has a receiver linked as COM3.
''' </summary>
Public Class MainWindowTests
    Inherits WithReceiver

    Public Sub New()
        MyBase.New("COM3")
    End Sub

    <Fact>
    Sub ChosenPortAndSpeedOpenEachDialog()
        OnUiThread(
            Sub()
                ' Port index 2 and speed index 2 are COM3 and 19200 baud, the port the constructor
                ' linked.
                Dim Main = MainWindow(2, 2)
                Assert.Equal(2, ComPortNameIndex)
                Assert.Equal(2, ComBaudRateIndex)
                ' Editor is kept outside the step so that, once Click has returned and
                ' Button1_Click has closed the port, the test can check that the port is shut.
                Dim Editor As Form4 = Nothing
                Click(Of Form4)(Main.Button1,
                    Sub(F)
                        Editor = F
                        Assert.Equal("COM3", F.SerialPort1.PortName)
                        Assert.Equal(19200, F.SerialPort1.BaudRate)
                        Assert.Equal("A : AIRBAND ", F.ComboBox1.Items(0))
                    End Sub)
                Assert.False(Editor.SerialPort1.IsOpen)
                Click(Of Form5)(Main.Button2,
                    Sub(F)
                        Assert.Equal("COM3", F.SerialPort1.PortName)
                        Assert.Equal(19200, F.SerialPort1.BaudRate)
                        Assert.Equal("01450000", F.TextBox1.Text)
                    End Sub)
            End Sub)
    End Sub

    ' COM2 cannot be opened. COM4 opens, but the receiver behind it is switched off and never answers.
    <Fact>
    Sub PortOrReceiverThatFailsShowsTheErrorInEachDialog()
        Dim Silent = Linked("COM4", "dd of=/dev/null status=none")
        Try
            OnUiThread(
                Sub()
                    Dim Main = MainWindow(1, 1)
                    ' Port indexes 1 and 3 are COM2 and COM4.
                    For Each PortIndex In {1, 3}
                        Main.ComboBox1.SelectedIndex = PortIndex
                        For Each Opener In {Main.Button1, Main.Button2}
                            Dim Message As String = Nothing
                            Click(Opener, ("MessageBoxForm", Sub(Box) Message = MessageText(Box)))
                            Assert.StartsWith("AR8600 通信エラー", Message)
                        Next
                    Next
                End Sub)
        Finally
            ' Removed here, since Dispose only removes the COM3 link.
            Silent.Kill()
            IO.File.Delete("COM4")
        End Try
    End Sub
End Class
