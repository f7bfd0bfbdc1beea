' Asks Windows to resize the current process's working set, setting its minimum and maximum to the
' same size: 1024 KB by default, or 2048 KB when Defrag is passed True.
Imports System.Runtime.InteropServices
Public Class Memory
    Dim workingSetKb As Integer
    <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
 Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As Int32, ByVal max As Int32) As Boolean
    End Function
    Public Sub New()
        workingSetKb = 1024
    End Sub
    Sub Defrag(ByVal Max As Boolean)
        If Max = True Then
            workingSetKb = 2048
        Else
            workingSetKb = 1024
        End If
        Try
            ' The API takes bytes, so 2048 KB becomes 2048 * 1024 = 2,097,152. Exceptions are
            ' swallowed and the Boolean result goes unread.
            SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, workingSetKb * 1024, workingSetKb * 1024)
        Catch ex As Exception
        End Try
    End Sub
End Class
