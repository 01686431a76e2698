Imports System.Diagnostics
Imports System.IO
Imports System.Threading

''' <summary>
''' The meter stand-in on a socat pseudo-terminal pair: the program's end is Port, listed among
''' the serial ports; the stand-in plays the meters of stubs/MeterSim/data (DM38 at address 1,
''' DPM380 at 2, DPM680 at 3).
''' </summary>
Public NotInheritable Class Meter
    Public Const Port As String = "/dev/ttyUSB8"
    Private Const MeterEnd As String = "/tmp/dpm-master-tests-meter"
    Private Shared ReadOnly started As New Lazy(Of Boolean)(AddressOf Start)

    Private Shared Function Start() As Boolean
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))
        File.Delete(Port)
        File.Delete(MeterEnd)
        Dim link As Process = Process.Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & MeterEnd)
        While Not File.Exists(MeterEnd)
            Thread.Sleep(50)
        End While
        Dim data As String = Path.Combine(root, "stubs/MeterSim/data/")
        Dim sim As Process = Process.Start(New ProcessStartInfo("mono", String.Join(" ",
            Path.Combine(root, "stubs/MeterSim/bin/Debug/net48/MeterSim.exe"), MeterEnd,
            data & "dm38.txt", data & "dpm380.txt", data & "dpm680.txt")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        sim.StandardOutput.ReadLine()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                             sim.Kill()
                                                             link.Kill()
                                                         End Sub
        Return True
    End Function

    ''' <summary>Points the program at the stand-in, parity None, and at the meter at address.</summary>
    Public Shared Sub Connect(ByVal address As Integer)
        If Not started.Value Then Return
        SerialPort1.Close()
        CommPort = Port
        Parity = 0
        BaudRate = 4
        StopBit = 0
        RelayAddress = address
    End Sub

    ''' <summary>Reads registers of the meter at address with function 03, as the program sends it.</summary>
    Public Shared Function Read(ByVal address As Integer, ByVal register As Integer, ByVal count As Integer) As Integer()
        OpenSerialPort()
        Dim request() As Byte = {address, 3, register \ 256, register Mod 256, 0, count, 0, 0}
        Assert.Equal(1, SendSerialData(request, address, 1))
        Return Enumerable.Range(0, count).Select(Function(i) CInt(Combine_byte(rx_data(3 + 2 * i), rx_data(4 + 2 * i)))).ToArray()
    End Function

    ''' <summary>Writes one register of the meter at address with function 06.</summary>
    Public Shared Sub Write(ByVal address As Integer, ByVal register As Integer, ByVal value As Integer)
        OpenSerialPort()
        Dim request() As Byte = {address, 6, register \ 256, register Mod 256, value \ 256, value Mod 256, 0, 0}
        Assert.Equal(1, SendSerialData(request, address, 1))
    End Sub
End Class
