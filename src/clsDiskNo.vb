Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Reads a physical disk's serial number through the Win32 SMART IOCTL interface: GetSerialNumber
''' wraps Read, which opens the drive, queries the IDE device map, sends an IDENTIFY command and
''' pulls the serial out of the returned 512-byte block.
''' </summary>
Public Class clsDiskNo

    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const FILE_SHARE_READ As Integer = &H1
    Private Const FILE_SHARE_WRITE As Integer = &H2
    Private Const OPEN_EXISTING As Integer = &H3
    Private Const INVALID_HANDLE_VALUE As Integer = -1
    Private Const DFP_GET_VERSION As Integer = &H74080
    Private Const IDE_ATAPI_IDENTIFY As Integer = &HA1
    Private Const IDE_ATA_IDENTIFY As Integer = &HEC
    Private Const IDENTIFY_BUFFER_SIZE As Integer = 512
    Private Const DFP_RECEIVE_DRIVE_DATA As Integer = &H7C088

    <DllImport("kernel32.dll", EntryPoint:="CloseHandle", SetLastError:=True)>
    Private Shared Function CloseHandle(ByVal hObject As Integer) As Integer
    End Function

    ''' <summary>
    ''' Command overload: sends a SENDCMDINPARAMS and receives a SENDCMDOUTPARAMS; the version-query
    ''' overload below binds the same entry point with no input buffer.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl")>
    Private Shared Function DeviceIoControl(ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As SENDCMDINPARAMS, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As SENDCMDOUTPARAMS, ByVal nOutBufferSize As Integer, ByRef lpbytesReturned As Integer, ByVal lpOverlapped As Integer) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl")>
    Private Shared Function DeviceIoControl(ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByVal lpInBuffer As Integer, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As GETVERSIONOUTPARAMS, ByVal nOutBufferSize As Integer, ByRef lpbytesReturned As Integer, ByVal lpOverlapped As Integer) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="CreateFile")>
    Private Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    End Function

    ''' <summary>
    ''' These structures mirror the native SMART layouts; ByValArray with SizeConst makes each array
    ''' an inline fixed block so Marshal.SizeOf matches the sizes the driver expects.
    ''' </summary>
    Friend Structure DRIVERSTATUS
        Public bDriverError As Byte
        Public bIDEStatus As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public bReserved() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public dwReserved() As Integer
    End Structure

    Friend Structure GETVERSIONOUTPARAMS
        Public bVersion As Byte
        Public bRevision As Byte
        Public bReserved As Byte
        Public bIDEDeviceMap As Byte
        Public fCapabilities As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public dwReserved() As Integer
    End Structure

    Friend Structure IDEREGS
        Public bFeaturesReg As Byte
        Public bSectorCountReg As Byte
        Public bSectorNumberReg As Byte
        Public bCylLowReg As Byte
        Public bCylHighReg As Byte
        Public bDriveHeadReg As Byte
        Public bCommandReg As Byte
        Public bReserved As Byte
    End Structure

    Friend Structure SENDCMDINPARAMS
        Public cBufferSize As Integer
        Public irDriveRegs As IDEREGS
        Public bDriveNumber As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public bReserved() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public dwReserved() As Integer
        Public bBuffer As Byte
    End Structure

    Friend Structure SENDCMDOUTPARAMS
        Public cBufferSize As Integer
        Public DriverStatus As DRIVERSTATUS
        ''' <summary>
        ''' 512 bytes of identify data plus the native struct's one-byte placeholder.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=513)> Public bBuffer() As Byte
    End Structure

    ''' <summary>
    ''' Returns the drive's serial or an empty string; Read traps its own errors, so this handler
    ''' only covers failures around the call.
    ''' </summary>
    Public Shared Function GetSerialNumber(ByVal id As Byte) As String
        On Error GoTo ErrReadDrive

        Dim osInfo As System.OperatingSystem

        osInfo = System.Environment.OSVersion

        Return Read(id)

ErrReadDrive:
        Err.Clear()
        GetSerialNumber = ""
    End Function

    Private Shared Function Read(ByVal drive As Byte) As String
        On Error GoTo exit_
        Dim dwBytesReturned As Integer
        Dim i As Integer
        Dim strRead As String
        Dim sendCmd As SENDCMDINPARAMS
        Dim getVers As GETVERSIONOUTPARAMS
        Dim bIDCmd As Byte
        Dim SCOPOut As SENDCMDOUTPARAMS
        Dim sSerialNumber As String = ""


        strRead = "//./PhysicalDrive" & drive.ToString
        ' Opens the drive for read/write with shared access; a failed open returns the empty
        ' serial.
        i = CreateFile(strRead, GENERIC_READ Or GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, 0, OPEN_EXISTING, 0, 0)
        If i = INVALID_HANDLE_VALUE Then
            Return sSerialNumber
        End If

        getVers = New GETVERSIONOUTPARAMS
        dwBytesReturned = 0

        ' Continues only if the version query succeeds and the device map reports at least one IDE
        ' device; otherwise the serial stays empty.
        If DeviceIoControl(i, DFP_GET_VERSION, 0, 0, getVers, Marshal.SizeOf(getVers), dwBytesReturned, 0) <> 0 AndAlso getVers.bIDEDeviceMap > 0 Then
            Dim j As Integer = 0

            ' Bits 4-7 of the device map flag ATAPI devices; shifting by the drive number (0-7)
            ' brings that drive's flag to bit 4, e.g. drive 1 tests map bit 5. Set picks ATAPI
            ' identify, clear picks ATA identify.
            bIDCmd = CByte(IIf((((getVers.bIDEDeviceMap >> (drive And 7)) And &H10) <> 0), IDE_ATAPI_IDENTIFY, IDE_ATA_IDENTIFY))
            sendCmd = New SENDCMDINPARAMS
            SCOPOut = New SENDCMDOUTPARAMS

            sendCmd.cBufferSize = IDENTIFY_BUFFER_SIZE
            sendCmd.bDriveNumber = drive    ' 0 used for primary device

            sendCmd.irDriveRegs.bFeaturesReg = 0
            sendCmd.irDriveRegs.bSectorCountReg = 1
            sendCmd.irDriveRegs.bCylLowReg = 0
            sendCmd.irDriveRegs.bCylHighReg = 0
            ' Bit 4 selects master or slave: drive 0 gives A0, drive 1 gives B0, drive 2 gives A0
            ' again.
            sendCmd.irDriveRegs.bDriveHeadReg = CByte(&HA0 Or ((drive And 1) << 4))
            sendCmd.irDriveRegs.bCommandReg = bIDCmd

            If DeviceIoControl(i, DFP_RECEIVE_DRIVE_DATA, sendCmd, Marshal.SizeOf(sendCmd), SCOPOut, Marshal.SizeOf(SCOPOut), dwBytesReturned, 0) <> 0 Then
                Dim strBuilder As Text.StringBuilder
                strBuilder = New Text.StringBuilder
                ' Identify bytes 20-39 hold the 20-character serial with the two bytes of each
                ' 16-bit word swapped, so byte j+1 is appended before byte j.
                For j = 20 To 38 Step 2
                    strBuilder.Append(ChrW(SCOPOut.bBuffer(j + 1)))
                    strBuilder.Append(ChrW(SCOPOut.bBuffer(j)))
                Next

                ' Trim drops the drive's space padding.
                sSerialNumber = Trim(strBuilder.ToString)
            End If
        End If

        CloseHandle(i)

        Return sSerialNumber
' Errors in Read end here and return the serial built so far, usually empty.
exit_:
        Err.Clear()
        Return sSerialNumber
    End Function
End Class
