' Example: lists this machine's processes through WmiInfo, then tells whether the PID given on
' the command line belongs to the current user.
Module Program
    Sub Main(ByVal args As String())
        Console.WriteLine("{0,-16} {1,7} {2,-12} {3,-19} {4,12}", "Name", "PID", "Owner", "Started", "Working set")
        For Each p As WmiInfo.WMI.ProcessInfo.PROCESS_STRUCTURE In WmiInfo.WMI.ProcessInfo.GetAllProcess()
            Console.WriteLine("{0,-16} {1,7} {2,-12} {3:yyyy/MM/dd HH:mm:ss} {4,12}", p.Name, p.ProcessID, p.Owner, p.CreationDate, p.WorkingSetSizeNow)
        Next
        If args.Length > 0 Then
            Console.WriteLine("PID {0} belongs to the current user: {1}", args(0), WmiInfo.WMI.ProcessInfo.IsSameOwnerByPID(CInt(args(0))))
        End If
    End Sub
End Module
