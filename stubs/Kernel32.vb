' Stand-in for the kernel32 Sleep that ZenbeNix declared with "Declare ... Lib "kernel32"";
' there is no kernel32 here.
Public Module kernel32
    ''' <summary>Blocks the calling thread for dwMilliseconds, as kernel32 Sleep does.</summary>
    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub
End Module
