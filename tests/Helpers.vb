Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

''' <summary>
''' What the tests share: the program's own form instances and settings, a message loop to wait
''' in, answers to message boxes, a fresh database and the far end of the port pair.
''' </summary>
Module Helpers

    ' the forms as the program itself reaches them (My.Forms)
    Public ReadOnly Property Forms As TestPort.My.MyProject.MyForms
        Get
            Return TestPort.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Settings As TestPort.My.MySettings
        Get
            Return TestPort.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Runs the message loop for ms milliseconds, so timers tick and the serial events arrive.
    ''' </summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While sw.ElapsedMilliseconds < ms
    End Sub

    ''' <summary>
    ''' Clicks the button of the next message box and returns a function that gives its text.
    ''' </summary>
    Public Function Answer(ByVal strButton As String) As Func(Of String)
        Dim strText As String = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box.GetType.Name <> "MessageBoxForm" Then Continue For
                    Dim fields As Type = box.GetType
                    Dim buttons() As Button = fields.GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                    For Each button As Button In buttons
                        If button IsNot Nothing AndAlso button.Text = strButton Then
                            timer.Stop()
                            strText = fields.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                            button.PerformClick()
                            Return
                        End If
                    Next
                Next
            End Sub
        timer.Start()
        Return Function() strText
    End Function

    ''' <summary>
    ''' A new copy of the database that the tests' run made from src/PortBytes.sql, as the
    ''' program's data path.
    ''' </summary>
    Public Sub FreshDatabase()
        Dim strPath As String = Path.Combine(Path.GetTempPath, "PortBytes-" & Guid.NewGuid.ToString("N") & ".accdb")
        File.Copy(Path.Combine(TestPort.GetAppPath, "PortBytes.accdb"), strPath)
        TestPort.strDataPath = strPath
    End Sub

    Public Function Table(ByVal strQuery As String) As DataTable
        Return New TestPort.ADO_NET_ACCESS(TestPort.strDataPath, strQuery, TestPort.AccessVersion.Version_2010).dt
    End Function

    ''' <summary>
    ''' Writes rows, each in the table's column order, into a table.
    ''' </summary>
    Public Sub AddRows(ByVal strTable As String, ParamArray rows()() As Object)
        Dim data As New TestPort.ADO_NET_ACCESS(TestPort.strDataPath, "SELECT * FROM " & strTable, TestPort.AccessVersion.Version_2010)
        For Each row() As Object In rows
            data.dt.Rows.Add(row)
        Next
        Assert.Equal(rows.Length, data.WriteData)
    End Sub

    ''' <summary>
    ''' Clicks a row header of the grid, as the user does to choose that row.
    ''' </summary>
    Public Sub ClickRowHeader(ByVal dgv As DataGridView, ByVal nRow As Integer)
        dgv.CurrentCell = dgv.Rows(nRow).Cells(0)
        Dim args As New DataGridViewCellMouseEventArgs(-1, nRow, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        GetType(DataGridView).GetMethod("OnRowHeaderMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dgv, {args})
    End Sub

    ''' <summary>
    ''' The device at the other end of the port pair.
    ''' </summary>
    Public Function OpenFarEnd() As SerialPort
        Dim port As New SerialPort("/dev/ttyS91", 9600) With {.ReadTimeout = 2000}
        port.Open()
        port.DiscardInBuffer()
        Return port
    End Function

    ''' <summary>
    ''' Pumps until bytes have come to the far end and then stopped; they come back as hex.
    ''' </summary>
    Public Function ReadFarEnd(ByVal port As SerialPort, Optional ByVal ms As Integer = 3000) As String
        Dim strHex As String = ""
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do While sw.ElapsedMilliseconds < ms
            Pump(50)
            If port.BytesToRead = 0 Then
                If strHex <> "" Then Exit Do
                Continue Do
            End If
            strHex &= TestPort.ReadHexChars(port)
        Loop
        Return strHex
    End Function

    Public Sub WriteFarEnd(ByVal port As SerialPort, ByVal strHex As String)
        Dim bytes() As Byte = TestPort.HexCharsToBytes(strHex)
        port.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' Windows' serial event thread, as the launcher starts it for the program, once.
    ''' </summary>
    Public Sub StartSerialEvents()
        Static bEvents As Boolean
        If Not bEvents Then TestPortLauncher.SerialEvents.Start()
        bEvents = True
    End Sub

    ''' <summary>
    ''' Shows the main window with the port on /dev/ttyS90 and these settings, on a fresh database.
    ''' </summary>
    Public Function ShowMain(ByVal nDisplay As Integer, ByVal nWork As Integer, ByVal nCheck As Integer, ByVal nEnd As Integer) As TestPort.frmMain
        StartSerialEvents()
        Settings.PortName = "/dev/ttyS90"
        Settings.DisplayMode = nDisplay
        Settings.WorkMode = nWork
        Settings.CheckMode = nCheck
        Settings.EndMark = nEnd
        Settings.RecordError = False
        Settings.RecordProtocol = False
        Settings.SoundMark = False
        Dim main As TestPort.frmMain = Forms.frmMain
        main.Show()
        Pump(100)
        FreshDatabase()
        Return main
    End Function

End Module

''' <summary>
''' Closes every window a test left open, as the user would.
''' </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
            form.Close()
        Next
        Pump(50)
    End Sub

End Class
