''' <summary>
''' The program's serial port, over System.IO.Ports.SerialPort. Port n is named from the PortName
''' setting of Setting.ini ("{0}" stands for n); without it the name is "COM" and n.
''' </summary>
Public Class cRS232

    Public Enum eBaudRates
        BR_9600 = 9600
    End Enum

    Public Enum eDataParity
        Parity_None = IO.Ports.Parity.None
    End Enum

    Public Enum eDataBit
        Bit_8 = 8
    End Enum

    Public Enum eDataStopBit
        StopBit_1 = IO.Ports.StopBits.One
    End Enum

    Private mPort As IO.Ports.SerialPort

    Public BaudRate As eBaudRates
    Public Parity As eDataParity
    Public DataBit As eDataBit
    Public StopBit As eDataStopBit
    Public CommPort As Integer
    ''' <summary>True while a port opened by PortOpen is open.</summary>
    Public PortFlag As Boolean

    ''' <summary>
    ''' Setting True opens port CommPort and throws when it cannot be opened; setting False closes
    ''' it. Setting the state it already has changes nothing.
    ''' </summary>
    Public Property PortOpen() As Boolean
        Get
            Return mPort IsNot Nothing AndAlso mPort.IsOpen
        End Get
        Set(ByVal value As Boolean)
            If value = PortOpen Then Exit Property
            If value Then
                Dim name As String = SettingsFile.ReadSetting("PortName")
                If name = "" Then name = "COM{0}"
                mPort = New IO.Ports.SerialPort(String.Format(name, CommPort), BaudRate, Parity, DataBit, StopBit)
                mPort.Open()
                PortFlag = True
            Else
                mPort.Close()
                mPort = Nothing
                PortFlag = False
            End If
        End Set
    End Property

    Public Sub WriteData(ByVal text As String)
        mPort.Write(text)
    End Sub

    ''' <summary>Gives what has arrived since the last read, and its length.</summary>
    Public Sub ReadData(ByRef length As Integer, ByRef text As String)
        ' An empty read is answered at once: a read of nothing would wait for the next byte.
        If mPort.BytesToRead = 0 Then
            text = ""
        Else
            text = mPort.ReadExisting()
        End If
        length = text.Length
    End Sub

    Public Sub TimeDelay(ByVal ms As Integer)
        Threading.Thread.Sleep(ms)
    End Sub

End Class
