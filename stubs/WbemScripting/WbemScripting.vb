' Stand-in for WMI on the remote Windows computers, which aren't here: the WbemScripting library and the
' winmgmts: moniker, with only the members SimpleAD calls. Each computer is a plain text file NAME.txt in the
' folder named by the environment variable SIMPLEAD_WMI. A line "[Class]" starts one instance of that WMI class
' and "Property=Value" lines follow; the instance [StdRegProv] holds the registry as "HIVE\Key\Name=Value", the
' hive in hex (80000002 is HKEY_LOCAL_MACHINE). A computer with no file is unreachable. Win32Shutdown,
' CancelAllJobs and SetStringValue write what they did back into the file.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace WbemScripting

    ''' <summary>
    ''' One computer's WMI service, read from its file.
    ''' </summary>
    Public Class SWbemServices
        Private ReadOnly file As String
        Friend ReadOnly Instances As New List(Of SWbemObject)

        Friend Sub New(ByVal computer As String)
            Dim folder As String = Environment.GetEnvironmentVariable("SIMPLEAD_WMI")
            file = Path.Combine(If(folder, ""), computer.ToUpperInvariant & ".txt")
            If folder Is Nothing OrElse Not IO.File.Exists(file) Then
                Throw New COMException("The RPC server is unavailable. (" & computer & ")", &H800706BA)
            End If
            For Each line As String In IO.File.ReadAllLines(file)
                If line.StartsWith("[") AndAlso line.TrimEnd.EndsWith("]") Then
                    Instances.Add(New SWbemObject(Me, line.Trim.Trim("["c, "]"c)))
                ElseIf line.Contains("=") AndAlso Instances.Count > 0 Then
                    Instances(Instances.Count - 1).Values(line.Substring(0, line.IndexOf("="))) = line.Substring(line.IndexOf("=") + 1)
                End If
            Next
        End Sub

        Public Function InstancesOf(ByVal strClass As String, Optional ByVal iFlags As Integer = 16) As SWbemObjectSet
            Return New SWbemObjectSet(Instances.FindAll(Function(o) String.Equals(o.ClassName, strClass, StringComparison.OrdinalIgnoreCase)))
        End Function

        ''' <summary>
        ''' Takes "select * from CLASS", optionally with "where PROP = 'VALUE'" (\ escapes) or "where PROP=true".
        ''' </summary>
        Public Function ExecQuery(ByVal strQuery As String) As SWbemObjectSet
            Dim m As Match = Regex.Match(strQuery, "^\s*select\s+\*\s+from\s+(\w+)(?:\s+where\s+(\w+)\s*=\s*(?:'((?:[^'\\]|\\.)*)'|(\w+)))?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New COMException("Invalid query", &H80041017)
            Dim found As List(Of SWbemObject) = InstancesOf(m.Groups(1).Value).Objects
            If Not m.Groups(2).Success Then Return New SWbemObjectSet(found)
            Dim wanted As String = If(m.Groups(3).Success, Regex.Replace(m.Groups(3).Value, "\\(.)", "$1"), m.Groups(4).Value)
            Return New SWbemObjectSet(found.FindAll(Function(o) o.Values.ContainsKey(m.Groups(2).Value) AndAlso String.Equals(o.Values(m.Groups(2).Value), wanted, StringComparison.OrdinalIgnoreCase)))
        End Function

        Friend Sub Save()
            Dim lines As New List(Of String)
            For Each o As SWbemObject In Instances
                lines.Add("[" & o.ClassName & "]")
                For Each p As KeyValuePair(Of String, String) In o.Values
                    lines.Add(p.Key & "=" & p.Value)
                Next
            Next
            IO.File.WriteAllLines(file, lines)
        End Sub
    End Class

    Public Class SWbemObjectSet
        Implements IEnumerable

        Friend ReadOnly Objects As List(Of SWbemObject)

        Friend Sub New(ByVal objects As List(Of SWbemObject))
            Me.Objects = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Objects.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' One instance, with the methods SimpleAD calls on Win32_OperatingSystem, Win32_Printer and StdRegProv.
    ''' Like WMI's, they answer 0 for success.
    ''' </summary>
    Public Class SWbemObject
        Private ReadOnly services As SWbemServices
        Friend ReadOnly ClassName As String
        Friend ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal services As SWbemServices, ByVal className As String)
            Me.services = services
            Me.ClassName = className
        End Sub

        Public ReadOnly Property Properties_() As SWbemPropertySet
            Get
                Return New SWbemPropertySet(Me)
            End Get
        End Property

        ''' <summary>
        ''' Records the flags (0 log off, 1 shut down, 2 restart, plus 4 to force) in the property Win32Shutdown.
        ''' </summary>
        Public Function Win32Shutdown(ByVal Flags As Integer) As Integer
            Return change("Win32Shutdown", Flags.ToString)
        End Function

        ''' <summary>
        ''' Empties the printer's queue: its JobCount becomes 0.
        ''' </summary>
        Public Function CancelAllJobs() As Integer
            Return change("JobCount", "0")
        End Function

        Public Function GetStringValue(ByVal hDefKey As Integer, ByVal sSubKeyName As String, ByVal sValueName As String, ByRef sValue As String) As Integer
            If Not Values.ContainsKey(Hex(hDefKey) & "\" & sSubKeyName & "\" & sValueName) Then Return 1
            sValue = Values(Hex(hDefKey) & "\" & sSubKeyName & "\" & sValueName)
            Return 0
        End Function

        Public Function SetStringValue(ByVal hDefKey As Integer, ByVal sSubKeyName As String, ByVal sValueName As String, ByVal sValue As String) As Integer
            Return change(Hex(hDefKey) & "\" & sSubKeyName & "\" & sValueName, sValue)
        End Function

        Private Function change(ByVal name As String, ByVal value As String) As Integer
            Values(name) = value
            services.Save()
            Return 0
        End Function
    End Class

    Public Class SWbemPropertySet
        Private ReadOnly owner As SWbemObject

        Friend Sub New(ByVal owner As SWbemObject)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' A property the instance lacks throws, as WMI does.
        ''' </summary>
        Public Function Item(ByVal strName As String, Optional ByVal iFlags As Integer = 0) As SWbemProperty
            If Not owner.Values.ContainsKey(strName) Then Throw New COMException("Not found", &H80041002)
            Return New SWbemProperty(owner.Values(strName))
        End Function
    End Class

    Public Class SWbemProperty
        Private ReadOnly content As String

        Friend Sub New(ByVal content As String)
            Me.content = content
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return content
            End Get
        End Property
    End Class

End Namespace

Namespace SimpleAD

    ''' <summary>
    ''' Chosen before Microsoft.VisualBasic's GetObject by SimpleAD's code, which lies in this namespace.
    ''' </summary>
    Public Module WbemMoniker

        ''' <summary>
        ''' winmgmts:\\PC, winmgmts:\\PC\root\cimv2 or winmgmts:{(Shutdown)}//PC/root/cimv2 give the computer's
        ''' service; a path ending in ":CLASS", as ...\root\default:StdRegProv, gives that class's object.
        ''' </summary>
        Public Function GetObject(ByVal PathName As String) As Object
            Dim m As Match = Regex.Match(PathName, "^winmgmts:(?:\{[^}]*\}!?)?[\\/]{2}([^\\/:]+)[^:]*(?::(\w+))?$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New COMException("Invalid syntax: " & PathName, &H800401E4)
            Dim services As New WbemScripting.SWbemServices(m.Groups(1).Value)
            If Not m.Groups(2).Success Then Return services
            Dim found As WbemScripting.SWbemObjectSet = services.InstancesOf(m.Groups(2).Value)
            If found.Objects.Count > 0 Then Return found.Objects(0)
            services.Instances.Add(New WbemScripting.SWbemObject(services, m.Groups(2).Value))
            Return services.Instances(services.Instances.Count - 1)
        End Function

    End Module

End Namespace
