' Takes the COM caller's part: there is no COM here, so it creates AssemblyInfoEx with New.
Module Program
    Sub Main(ByVal Args() As String)
        Dim Info As New IANetInfo.AssemblyInfoEx
        For Each File As String In Args
            If Info.Init(File) Then
                Console.WriteLine("FullName: " & Info.FullName)
                Console.WriteLine("Version: " & Info.Version)
                Console.WriteLine("CultureInfo: " & Info.CultureInfo)
                Console.Write("GetRefs:" & vbCrLf & Info.GetRefs)
                Console.Write("Modules:" & vbCrLf & Info.Modules)
            Else
                Console.WriteLine(File & ": could not be loaded")
            End If
        Next
    End Sub
End Module
