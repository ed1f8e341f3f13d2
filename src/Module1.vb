''' <summary>
''' The port and speed chosen in the main window, as list indexes: ComPortNameIndex 0 to 9 is COM1
''' to COM10, ComBaudRateIndex 0 to 2 is 4800, 9600 and 19200 baud. Form4_Load and Form5_Load read
''' them.
''' </summary>
Module Module1
    Public ComPortNameIndex As Integer
    Public ComBaudRateIndex As Integer

    Sub Main()
        Application.Run(New Form1)
    End Sub
End Module
