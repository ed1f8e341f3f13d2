''' <summary>
''' Checks the memory channel editor against the receiver linked as COM1, whose starting memory
''' holds named banks and channels such as Tower in bank A. The tests read bank names and rows, fill
''' the fields from a row, and store channels with Apply. Each stored value is confirmed by the row
''' shown after the bank is read again; rows put the step at column 20, six characters wide, and the
''' mode at column 34.
''' </summary>
Public Class MemoryChannelTests
    Inherits WithReceiver

    ''' <summary>
    ''' Row 00 of bank A as read on opening: channel, first ON/OFF field, frequency, step, mode,
    ''' second ON/OFF field and title, each in fixed columns.
    ''' </summary>
    Private Const Tower As String = "00  OFF  01181000  25.00         AM         OFF     TOWER"

    Public Sub New()
        MyBase.New("COM1")
    End Sub

    ' Opens the editor from the main window on COM1, lets its first exchange end, and runs Body on it.
    Private Shared Sub InEditor(ByVal Body As Action(Of Form4))
        ' Port index 0 and speed index 1 open COM1 at 9600 baud.
        OnUiThread(Sub() Click(Of Form4)(MainWindow(0, 1).Button1,
            Sub(Editor)
                Wait(300)
                Body(Editor)
            End Sub))
    End Sub

    ' Applies the fields to the selected channel and waits until the bank has been read again.
    Private Shared Sub Apply(ByVal Editor As Form4)
        Editor.Button1.PerformClick()
        ' The receiver answers at most ten channel rows per MA, so a bank's 50 rows take several
        ' exchanges, hence the longer wait than after opening.
        Wait(600)
    End Sub

    <Fact>
    Sub OpeningShowsBankNamesAndBankAChannels()
        InEditor(
            Sub(Editor)
                Assert.Equal("A : AIRBAND ", Editor.ComboBox1.Items(0))
                ' List index 3 is bank b, since the banks run A, a, B, b and so on.
                Assert.Equal("b : RAILWAY ", Editor.ComboBox1.Items(3))
                ' Bank j has no name, and the receiver pads the empty name to eight spaces.
                Assert.Equal("j :         ", Editor.ComboBox1.Items(19))
                Assert.Equal(Tower, Editor.ListBox1.Items(0))
                Assert.Equal("05  ---", Editor.ListBox1.Items(5))
                Assert.Equal("49  ---", Editor.ListBox1.Items(49))
                Assert.Equal("", Editor.Label9.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ChoosingABankShowsItsChannels()
        InEditor(
            Sub(Editor)
                ' Index 2 is bank B.
                Editor.ComboBox1.SelectedIndex = 2
                Assert.Equal("10  OFF  01455000  12.50         AUT        OFF     CALLING", Editor.ListBox1.Items(10))
                Assert.Equal("00  ---", Editor.ListBox1.Items(0))
            End Sub)
    End Sub

    <Fact>
    Sub SelectingARowFillsTheFields()
        InEditor(
            Sub(Editor)
                Editor.ListBox1.SelectedIndex = 1
                Assert.Equal("ON", Editor.ComboBox2.Text)
                Assert.Equal("01205000", Editor.TextBox1.Text)
                Assert.Equal("8.33", Editor.ComboBox3.Text)
                Assert.Equal("AM", Editor.ComboBox4.Text)
                Assert.Equal("OFF", Editor.ComboBox5.Text)
                Assert.Equal("APPROACH", Editor.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ApplyStoresTheChannelAndShowsTheStoredRow()
        InEditor(
            Sub(Editor)
                Editor.ListBox1.SelectedIndex = 2
                Editor.ComboBox2.SelectedIndex = 1
                Editor.TextBox1.Text = "04335000"
                ' As the stored row shows, step index 11 is 12.50, mode index 4 is USB, and index
                ' 1 of both ON/OFF lists is ON.
                Editor.ComboBox3.SelectedIndex = 11
                Editor.ComboBox4.SelectedIndex = 4
                Editor.ComboBox5.SelectedIndex = 1
                Editor.TextBox2.Text = "NEW"
                Apply(Editor)
                Assert.Equal("02  ON   04335000  12.50         USB        ON      NEW", Editor.ListBox1.Items(2))
                Assert.Equal("", Editor.Label9.Text)
            End Sub)
    End Sub

    <Fact>
    Sub CancelClosesThePortAndTheEditor()
        InEditor(
            Sub(Editor)
                Editor.Button2.PerformClick()
                Assert.False(Editor.SerialPort1.IsOpen)
                Assert.False(Editor.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub ApplyWithNoRowSelectedSendsNothing()
        InEditor(
            Sub(Editor)
                Editor.TextBox1.Text = "04335000"
                Apply(Editor)
                ' Choosing another bank and back reads bank A again from the receiver, so
                ' unchanged rows 00 and 02 show that nothing was stored.
                Editor.ComboBox1.SelectedIndex = 1
                Editor.ComboBox1.SelectedIndex = 0
                Assert.Equal(Tower, Editor.ListBox1.Items(0))
                Assert.Equal("02  ---", Editor.ListBox1.Items(2))
            End Sub)
    End Sub

    <Fact>
    Sub EmptyChannelGivesTheDefaultFields()
        InEditor(
            Sub(Editor)
                ' Row 01 first fills the fields with values other than the defaults, so the
                ' defaults seen for empty row 02 must come from selecting it.
                Editor.ListBox1.SelectedIndex = 1
                Editor.ListBox1.SelectedIndex = 2
                Assert.Equal(0, Editor.ComboBox2.SelectedIndex)
                Assert.Equal("30000000", Editor.TextBox1.Text)
                Assert.Equal(0, Editor.ComboBox3.SelectedIndex)
                Assert.Equal(0, Editor.ComboBox4.SelectedIndex)
                Assert.Equal(0, Editor.ComboBox5.SelectedIndex)
                Assert.Equal("", Editor.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Sub AutomaticModeOverridesTheModeDigit()
        InEditor(
            Sub(Editor)
                Assert.Equal("03  OFF  01215000  100.00        AUT        ON      GUARD", Editor.ListBox1.Items(3))
                Editor.ListBox1.SelectedIndex = 3
                Assert.Equal("AUT", Editor.ComboBox4.Text)
                ' Mode index 9 is NAM and is read back at column 34 of row 03; then AUT, index 0,
                ' is stored on row 00, which held AM.
                Editor.ComboBox4.SelectedIndex = 9
                Apply(Editor)
                Assert.Equal("NAM", Mid(Editor.ListBox1.Items(3), 34, 3))
                Editor.ListBox1.SelectedIndex = 0
                Editor.ComboBox4.SelectedIndex = 0
                Apply(Editor)
                Assert.Equal("AUT", Mid(Editor.ListBox1.Items(0), 34, 3))
            End Sub)
    End Sub

    <Fact>
    Sub EveryStepIsWrittenAndReadBack()
        InEditor(
            Sub(Editor)
                For Index As Integer = 0 To Editor.ComboBox3.Items.Count - 1
                    Editor.ListBox1.SelectedIndex = 0
                    Editor.ComboBox3.SelectedIndex = Index
                    Apply(Editor)
                    ' The step text padded to six matches the row's step column, so 8.33 is
                    ' compared as 8.33 followed by two spaces.
                    Assert.Equal(CStr(Editor.ComboBox3.Items(Index)).PadRight(6), Mid(Editor.ListBox1.Items(0), 20, 6))
                    ' Row 01 (8.33) first, so that the list changes when row 00 is read.
                    Editor.ListBox1.SelectedIndex = 1
                    Editor.ListBox1.SelectedIndex = 0
                    Assert.Equal(Index, Editor.ComboBox3.SelectedIndex)
                Next
            End Sub)
    End Sub
End Class
