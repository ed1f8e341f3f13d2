''' <summary>
''' Checks the manual settings dialog against the receiver linked as COM1: what it shows on opening
''' and after a VFO is chosen, and that changes, an applied frequency and each step reach the
''' receiver. A value counts as held once ComboBox1 is chosen again and the dialog shows it, since
''' that shows what was read back, not what the lists were last set to.
''' </summary>
Public Class ManualSetTests
    Inherits WithReceiver

    Public Sub New()
        MyBase.New("COM1")
    End Sub

    ' Opens the dialog from the main window on COM1 and runs Body on it.
    Private Shared Sub InDialog(ByVal Body As Action(Of Form5))
        ' Port index 0 and speed index 1 are COM1 and 9600 baud; Click closes the dialog once Body
        ' returns.
        OnUiThread(Sub() Click(Of Form5)(MainWindow(0, 1).Button2, Body))
    End Sub

    ' The step, mode, attenuator, noise limiter and AFC shown.
    Private Shared Function Shown(ByVal Dialog As Form5) As String
        Return String.Join(" ", {Dialog.ComboBox2.Text, Dialog.ComboBox3.Text, Dialog.ComboBox4.Text, Dialog.ComboBox5.Text, Dialog.ComboBox6.Text})
    End Function

    <Fact>
    Sub OpeningShowsTheVfoState()
        InDialog(
            Sub(Dialog)
                ' Lets the opening exchange finish before the fields are read.
                Wait(300)
                Assert.Equal("VF0", Dialog.ComboBox1.Text)
                Assert.Equal("01450000", Dialog.TextBox1.Text)
                Assert.Equal("6.25 NFM ON ON OFF", Shown(Dialog))
                Assert.Equal("", Dialog.Label8.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ChoosingAVfoShowsItsState()
        InDialog(
            Sub(Dialog)
                ' Index 2 shows other values than those seen on opening, and going back to index 1
                ' must show the opening values again.
                Dialog.ComboBox1.SelectedIndex = 2
                Assert.Equal("04335000", Dialog.TextBox1.Text)
                Assert.Equal("25.00 USB OFF ON OFF", Shown(Dialog))
                Dialog.ComboBox1.SelectedIndex = 1
                Assert.Equal("01450000", Dialog.TextBox1.Text)
                Assert.Equal("6.25 NFM ON ON OFF", Shown(Dialog))
            End Sub)
    End Sub

    <Fact>
    Sub ChangesAreHeldByTheReceiver()
        InDialog(
            Sub(Dialog)
                ' As the assertion bears out, step index 3 is 0.50, mode index 5 is LSB, and
                ' indexes 0, 0 and 1 of the last three lists are OFF, OFF and ON.
                Dialog.ComboBox2.SelectedIndex = 3
                Dialog.ComboBox3.SelectedIndex = 5
                Dialog.ComboBox4.SelectedIndex = 0
                Dialog.ComboBox5.SelectedIndex = 0
                Dialog.ComboBox6.SelectedIndex = 1
                ' Gives the changes time to reach the receiver before the VFO is read again.
                Wait(200)
                Dialog.ComboBox1.SelectedIndex = 1
                Assert.Equal("0.50 LSB OFF OFF ON", Shown(Dialog))
            End Sub)
    End Sub

    <Fact>
    Sub ApplySetsTheTypedFrequency()
        InDialog(
            Sub(Dialog)
                Dialog.TextBox1.Text = "08000000"
                Dialog.Button1.PerformClick()
                Wait(200)
                ' With the box cleared, the frequency shown after the VFO is chosen can only come
                ' from the receiver.
                Dialog.TextBox1.Text = ""
                Dialog.ComboBox1.SelectedIndex = 1
                Assert.Equal("08000000", Dialog.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Sub CancelClosesThePortAndTheDialog()
        InDialog(
            Sub(Dialog)
                Dialog.Button2.PerformClick()
                ' Checked inside the step, before Click closes anything still shown.
                Assert.False(Dialog.SerialPort1.IsOpen)
                Assert.False(Dialog.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub AutomaticModeOverridesTheModeDigit()
        InDialog(
            Sub(Dialog)
                ' The receiver keeps the automatic flag apart from the mode digit. So AUT, index
                ' 0, must come back as AUT, and WAM, index 8, chosen after it, must come back as
                ' WAM and not AUT.
                Dialog.ComboBox3.SelectedIndex = 0
                Dialog.ComboBox1.SelectedIndex = 1
                Assert.Equal("AUT", Dialog.ComboBox3.Text)
                Dialog.ComboBox3.SelectedIndex = 8
                Dialog.ComboBox1.SelectedIndex = 0
                Assert.Equal("WAM", Dialog.ComboBox3.Text)
            End Sub)
    End Sub

    <Fact>
    Sub EveryStepIsSetAndReadBack()
        InDialog(
            Sub(Dialog)
                ' VFO A takes each step, VFO B the next one, so that reading A again changes the list.
                Dim Count As Integer = Dialog.ComboBox2.Items.Count
                Dialog.ComboBox1.SelectedIndex = 1
                For Index As Integer = 0 To Count - 1
                    Dialog.ComboBox2.SelectedIndex = Index
                    Dialog.ComboBox1.SelectedIndex = 2
                    ' Mod wraps the last index back to 0, so VFO B always holds a step other than
                    ' VFO A's.
                    Dialog.ComboBox2.SelectedIndex = (Index + 1) Mod Count
                    Dialog.ComboBox1.SelectedIndex = 1
                    Assert.Equal(Index, Dialog.ComboBox2.SelectedIndex)
                Next
            End Sub)
    End Sub
End Class
