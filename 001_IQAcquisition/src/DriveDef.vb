Imports System.IO

Friend Class DriveDef
    Friend Name As String = ""
    Friend Capacity As Long = 0
    Friend FreeSpace As Long = 0
    Friend Speed1G As Double = 0.0
    Friend Speed2G As Double = 0.0
    Friend Speed4G As Double = 0.0
    Friend Speed8G As Double = 0.0
    Friend Root As String = ""
    Friend BufferSize As Long = 0
    Friend DType As System.IO.DriveType = System.IO.DriveType.Unknown
    Friend Check As New CheckBox()

    'Calculate the optimized buffer size for the Read/Write operations of a single file in order to utilize the capacity of the drive
    Friend Function OptimizeBufferSize() As Long
        ' The ^ operator yields a Double, widened to Long: 2^24 = 16,777,216 bytes (16 MiB),
        ' the same for every drive.
        Return 2^24
    End Function
End Class
