Imports System.IO.Ports

''' <summary>
''' Opening, closing, reading and writing the serial port.
''' </summary>
Module PortsProcess

    Public Enum ComEvents
        Data
        Others
    End Enum

    ' ---------------------------------------------------------------------
    ' opens the port with a read and write timeout in ms; 0, or -1 when it cannot be opened
    Public Function OpenPort(ByVal port As SerialPort, ByVal nTimeout As Integer) As Integer
        Try
            port.ReadTimeout = nTimeout
            port.WriteTimeout = nTimeout
            port.Open()
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Sub ClosePort(ByVal port As SerialPort)
        If port.IsOpen Then port.Close()
    End Sub

    ' ---------------------------------------------------------------------
    ' the bytes waiting, as hex chars
    Public Function ReadHexChars(ByVal port As SerialPort) As String
        Dim bytes(port.BytesToRead - 1) As Byte
        Dim nRead As Integer = port.Read(bytes, 0, bytes.Length)
        Array.Resize(bytes, nRead)
        Return ByteProcess.BytesToHexChars(bytes)
    End Function

    ' ---------------------------------------------------------------------
    ' writes data + check + end mark (hex mode as bytes, spaces ignored) and returns the frame
    ' as the log shows it
    Public Function SendData(ByVal port As SerialPort, ByVal strData As String, ByVal nCheck As Integer, ByVal nEnd As Integer, ByVal nMode As Integer) As String
        Dim strFrame As String = ParityProcess.GetEntirePackage(strData, nCheck, nEnd, nMode)
        Dim bytes() As Byte = ParityProcess.GetBytes(strFrame, nMode)
        port.Write(bytes, 0, bytes.Length)
        Return strFrame
    End Function

    ' ---------------------------------------------------------------------
    ' status bar text, e.g. "COM1, 9600, None, 8, One, Closed"
    Public Function GetComStatus(ByVal port As SerialPort) As String
        Return String.Join(", ", port.PortName, port.BaudRate, port.Parity, port.DataBits, port.StopBits, If(port.IsOpen, "Open", "Closed"))
    End Function

    Public Sub AddPortNameToComboBox(ByVal cmb As ComboBox)
        Dim names() As String = SerialPort.GetPortNames
        Array.Sort(names)
        cmb.Items.Clear()
        cmb.Items.AddRange(names)
    End Sub

    ' ---------------------------------------------------------------------
    ' time of one frame of nLength bytes at 10 bits a byte, plus 5 ms
    Public Function GetPortDelayMS(ByVal nLength As Integer, ByVal nBaudRate As Integer) As Integer
        Return nLength * 10 * 1000 / nBaudRate + 5
    End Function

End Module
