''' <summary>
''' Main window. The port and speed lists set ComPortNameIndex and ComBaudRateIndex, and the two
''' buttons open the memory channel editor and the manual settings dialog.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = ComPortNameIndex
        ComboBox2.SelectedIndex = ComBaudRateIndex
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComPortNameIndex = ComboBox1.SelectedIndex
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ComBaudRateIndex = ComboBox2.SelectedIndex
    End Sub

    ' Each opening makes a new dialog, so its Load opens the port and reads the receiver again.
    ' Mono's SerialPort does not join the designer's components, so disposing the dialog would
    ' leave its port open: the port of a closed dialog is closed here, free for the next one.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using Dialog As New Form4
            Dialog.ShowDialog(Me)
            Dialog.SerialPort1.Close()
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using Dialog As New Form5
            Dialog.ShowDialog(Me)
            Dialog.SerialPort1.Close()
        End Using
    End Sub
End Class
