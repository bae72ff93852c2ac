''' <summary>
''' Serves attendance logs over HTTP. Start opens a listener on the entered address and port, then
''' awaits requests one at a time. Each JSON body becomes an AttendanceRequest, and ReadAttendance
''' pulls matching punches from the device through the late-bound zkemkeeper COM object. The records
''' go back as JSON, or any exception's message is sent instead, and every reply is also appended to
''' the log box.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Nested and private, so only Form1 can create or read these request objects.
    ''' </summary>
    Private Class AttendanceRequest
        Public Property Type As String
        Public Property DeviceIp As String
        Public Property DevicePort As Integer
        Public Property Name As String
        Public Property FromDate As DateTime
        Public Property ToDate As DateTime
        Public Property Delete As Integer
    End Class

    ''' <summary>
    ''' Also private to Form1; no property here checks the values it is given.
    ''' </summary>
    Private Class AttendanceRecord
        Public Property MCC As Integer
        Public Property MasoNV As Integer
        Public Property DateTimeVal As DateTime
        Public Property DateIn As DateTime
        Public Property Lan As Integer
        Public Property TimeIn As TimeSpan
        Public Property AttName As String
    End Class

    Private listener As Net.HttpListener

    Private Async Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        listener = New Net.HttpListener
        listener.Prefixes.Add($"http://{txtAddress.Text}:{txtPort.Text}/")
        listener.Start()
        lblStatus.Text = "Running"
        ' After Stop, the pending GetContextAsync fails and its message is logged with no context
        ' to answer, then IsListening ends the loop.
        While listener.IsListening
            Dim context As Net.HttpListenerContext = Nothing, reply As String
            Try
                context = Await listener.GetContextAsync()
                Dim body = New IO.StreamReader(context.Request.InputStream).ReadToEnd()
                reply = JsonConvert.SerializeObject(ReadAttendance(JsonConvert.DeserializeObject(Of AttendanceRequest)(body)))
            Catch ex As Exception
                reply = ex.Message
            End Try
            rtbLog.AppendText(reply & vbLf)
            ' context stays Nothing when the wait itself failed, so there is no response to close.
            context?.Response.Close(System.Text.Encoding.UTF8.GetBytes(reply), False)
        End While
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        listener.Stop()
        lblStatus.Text = "Stopped"
    End Sub

    Private Function ReadAttendance(request As AttendanceRequest) As List(Of AttendanceRecord)
        ' If the machine text is not a number, CInt throws here and the caller sends that message
        ' as the reply.
        Dim machine = CInt(txtMachine.Text), device = CreateObject("zkemkeeper.ZKEM"), records As New List(Of AttendanceRecord)
        Dim enroll, verify, inOut As Integer, time As String
        device.SetCommPassword(CInt(txtCommKey.Text))
        If Not device.Connect_Net(request.DeviceIp, request.DevicePort) Then Throw New Exception("Cannot connect to " & request.DeviceIp)
        device.ReadGeneralLogData(machine)
        While device.GetGeneralLogDataStr(machine, enroll, verify, inOut, time)
            Dim at = CDate(time)
            ' FromDate bounds the full timestamp but ToDate only the date, so any punch on the
            ' ToDate day passes. Lan counts kept punches per employee per day, so a third punch
            ' for employee 7 on one date gets 1 + 2 = 3.
            If at >= request.FromDate AndAlso at.Date <= request.ToDate Then records.Add(New AttendanceRecord With {.MCC = machine, .MasoNV = enroll, .DateTimeVal = at, .DateIn = at.Date, .TimeIn = at.TimeOfDay, .AttName = request.Name, .Lan = 1 + records.FindAll(Function(r) r.MasoNV = enroll AndAlso r.DateIn = at.Date).Count})
        End While
        If request.Delete = 1 Then device.ClearGLog(machine)
        device.Disconnect()
        Return records
    End Function

End Class
