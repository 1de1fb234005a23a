''' <summary>
''' Holds one set of test settings (stop-on-error flag, packet count, speed, interleave value, file
''' name); the constructor fills them in one call, and each Friend property then reads or overwrites
''' exactly one field without checks.
''' </summary>
Class TestParams
    'Private
    Private bSE As Boolean
    Private iPC As Integer
    Private iTS As Int16
    Private iIV As Int16
    Private sFN As String

    ''' <summary>
    ''' Arguments are stored unchanged in positional order, so a negative count or a Nothing file
    ''' name is kept as given.
    ''' </summary>
    Friend Sub New(ByVal SE As Boolean, ByVal PC As Integer, ByVal TS As Int16, ByVal IV As Int16, ByVal FN As String)
        bSE = SE
        iPC = PC
        iTS = TS
        iIV = IV
        sFN = FN
    End Sub

    Friend Property StopOnError() As Boolean
        Get
            Return bSE
        End Get
        Set(ByVal value As Boolean)
            bSE = value
        End Set
    End Property

    Friend Property Packetcount() As Integer
        Get
            Return iPC
        End Get
        Set(ByVal value As Integer)
            iPC = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by Int16, so only -32768 to 32767 fits; a value such as 40000 cannot be stored here.
    ''' </summary>
    Friend Property TestSpeed() As Int16
        Get
            Return iTS
        End Get
        Set(ByVal value As Int16)
            iTS = value
        End Set
    End Property

    Friend Property InterLeaveValue() As Int16
        Get
            Return iIV
        End Get
        Set(ByVal value As Int16)
            iIV = value
        End Set
    End Property

    Friend Property Filename() As String
        Get
            Return sFN
        End Get
        Set(ByVal value As String)
            sFN = value
        End Set
    End Property
End Class
