' Stand-in for the outside Rs232 serial-port class, which no package registry serves: the members that
' Form1 uses, working through System.IO.Ports.SerialPort.

''' <summary>
''' Opens "COM" & Port with the set line settings and raises CommEvent with the receive mask when
''' data arrives; InputStreamString returns the text received.
''' </summary>
Public Class Rs232

    Public Enum EventMasks
        RxChar = 1
    End Enum

    Public Enum DataStopBit
        StopBit_1 = 1
    End Enum

    Public Enum DataParity
        Parity_None = 0
    End Enum

    Public Event CommEvent(ByVal source As Rs232, ByVal Mask As EventMasks)

    Private WithEvents mPuerto As System.IO.Ports.SerialPort

    Public Property Port As Integer
    Public Property BaudRate As Integer = 9600
    Public Property DataBit As Integer = 8
    Public Property StopBit As DataStopBit = DataStopBit.StopBit_1
    Public Property Parity As DataParity = DataParity.Parity_None
    Public Property Timeout As Integer = 500

    ''' <summary>Throws when the port can't be opened.</summary>
    Public Sub Open()
        mPuerto = New System.IO.Ports.SerialPort("COM" & Port, BaudRate, CType(Parity, System.IO.Ports.Parity), DataBit, CType(StopBit, System.IO.Ports.StopBits))
        mPuerto.ReadTimeout = Timeout
        mPuerto.WriteTimeout = Timeout
        mPuerto.Open()
    End Sub

    Public Sub Close()
        If mPuerto IsNot Nothing Then mPuerto.Close()
    End Sub

    Public ReadOnly Property InputStreamString As String
        Get
            Return mPuerto.ReadExisting()
        End Get
    End Property

    Private Sub mPuerto_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles mPuerto.DataReceived
        RaiseEvent CommEvent(Me, EventMasks.RxChar)
    End Sub
End Class
