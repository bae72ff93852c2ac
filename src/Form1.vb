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

End Class
