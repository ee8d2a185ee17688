' Wraps one loaded assembly for COM callers. Init loads it from a path into a field, and
' the reporting methods read that field to return text. Init must succeed before any reporting
' method is called, because they use the field without checking it. Lists come back as one string
' with a CRLF after each entry.
Imports System.Runtime.InteropServices
<ComClass(AssemblyInfoEx.ClassId, AssemblyInfoEx.InterfaceId, AssemblyInfoEx.EventsId)> _
    Public Class AssemblyInfoEx

#Region "COM GUIDs"
        ' These  GUIDs provide the COM identity for this class 
        ' and its COM interfaces. If you change them, existing 
        ' clients will no longer be able to access the class.
    Public Const ClassId As String = "E6D015E4-B3D7-4D48-B8EE-48F889A434C0"
    Public Const InterfaceId As String = "E20802BF-0852-45F1-96F3-0BCE7A84F5D4"
    Public Const EventsId As String = "68DC3736-B5E6-4326-AE99-09C76658948F"
#End Region

    Private m_Assembly As System.Reflection.Assembly

        ' A creatable COM class must have a Public Sub New() 
        ' with no parameters, otherwise, the class will not be 
        ' registered in the COM registry and cannot be created 
        ' via CreateObject.
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Any exception from LoadFrom becomes False, and a previously loaded assembly stays in the
    ''' field.
    ''' </summary>
    Public Function Init(ByVal File As String) As Boolean
        Try
            m_Assembly = System.Reflection.Assembly.LoadFrom(File)
            Init = True
        Catch
            Init = False
        End Try

    End Function

    Public Function GetRefs() As String
        Dim asm As System.Reflection.AssemblyName
        For Each asm In m_Assembly.GetReferencedAssemblies()
            ' GetRefs starts as Nothing, which & treats as an empty string, so with no references
            ' the result stays Nothing.
            GetRefs = GetRefs & asm.FullName & vbCrLf
        Next
    End Function

    Public Function FullName() As String
        FullName = m_Assembly.FullName
    End Function

    Public Function CultureInfo() As String
        CultureInfo = m_Assembly.GetName.CultureInfo.ToString
    End Function

    Public Function Version() As String
        Version = m_Assembly.GetName.Version.ToString
    End Function

    Public Function Modules() As String
        Dim lLoop As Long
        ' Passing False leaves out resource modules.
        Dim m() As System.Reflection.Module = m_Assembly.GetModules(False)
        For lLoop = LBound(m) To UBound(m)
            Modules = Modules & m(lLoop).ToString & vbCrLf
        Next
    End Function

End Class
