Option Strict Off
Option Explicit On
' Stand-in for AutoUpdate.exe, the outside updater that mdlUpdateAuto starts beside the program
' (RunAutoEXE: "AutoUpdate.exe tyvipaud <update address> HotelRoomT6 <program title>") and fetches
' anew from the update address (AutoUpdateToolExeFile). The real updater can't be had; this one
' only writes the arguments it was started with, one a line, to AutoUpdateArgs.txt beside itself
' and ends.
Imports System.IO
Imports System.Text

Namespace AutoUpdate
    Module Program
        Function Main(ByVal args() As String) As Integer
            File.WriteAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoUpdateArgs.txt"), args, New UTF8Encoding(False))
            Return 0
        End Function
    End Module
End Namespace
