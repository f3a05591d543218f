''' <summary>
''' Stand-in for the Windows Scripting Runtime's FileSystemObject (COM ProgId
''' "Scripting.FileSystemObject"), which this machine does not have: GetDrive hands back a drive
''' whose SerialNumber, a signed 32-bit number as the volume serial is, comes from the first eight
''' hexadecimal digits of this machine's identity file (MachineIdFile).
''' </summary>
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject
    Public Shared MachineIdFile As String = "/etc/machine-id"

    Public Function GetDrive(ByVal DriveSpec As String) As Drive
        Return New Drive(Convert.ToInt32(Left(System.IO.File.ReadAllText(MachineIdFile), 8), 16))
    End Function

    Public Class Drive
        Public ReadOnly SerialNumber As Integer

        Public Sub New(ByVal iSerial As Integer)
            SerialNumber = iSerial
        End Sub
    End Class
End Class
