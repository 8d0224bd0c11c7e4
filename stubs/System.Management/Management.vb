' Stand-in for Windows' WMI, which can't be had off Windows: only the members that the program
' calls. The instances live in a plain-text repository file that the WMI_REPOSITORY environment
' variable names: a [ClassName] line opens each instance and Property=value lines follow. The
' methods do their work on that file and write it back.
Imports System.IO

''' <summary>A WMI object or a method's parameters: values by property name.</summary>
Public Class ManagementBaseObject
    Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Default Public Property Item(propertyName As String) As Object
        Get
            Dim value As Object = Nothing
            Properties.TryGetValue(propertyName, value)
            Return value
        End Get
        Set(value As Object)
            Properties(propertyName) = value
        End Set
    End Property
End Class

Public Class ManagementObject
    Inherits ManagementBaseObject

    Friend ReadOnly ClassName As String
    Private ReadOnly Owner As Repository

    Friend Sub New(className As String, owner As Repository)
        Me.ClassName = className
        Me.Owner = owner
    End Sub

    ''' <summary>Binds to the instance that a relative path such as Class.Name='value' names.</summary>
    Public Sub New(path As ManagementPath)
        Dim classAndKey = path.RelativePath.Split({"."c}, 2)
        Dim key = classAndKey(1).Split({"="c}, 2)
        Owner = Repository.Load()
        For i = 0 To Owner.Count - 1
            ' A computer that the file gives no Name is this machine.
            Dim keyValue = If(Owner(i)(key(0)), Net.Dns.GetHostName())
            If String.Equals(Owner(i).ClassName, classAndKey(0), StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(keyValue, key(1).Trim("'"c), StringComparison.OrdinalIgnoreCase) Then
                ClassName = Owner(i).ClassName
                For Each p In Owner(i).Properties
                    Properties(p.Key) = p.Value
                Next
                Owner(i) = Me
                Return
            End If
        Next
        Throw New ManagementException("Not found")
    End Sub

    Public Function GetMethodParameters(methodName As String) As ManagementBaseObject
        Return New ManagementBaseObject()
    End Function

    ''' <summary>Win32_ComputerSystem's Rename and JoinDomainOrWorkgroup, arguments in order.</summary>
    Public Function InvokeMethod(methodName As String, args As Object()) As Object
        Select Case methodName
            Case "Rename"
                ' A computer name takes letters, digits and hyphens (else ERROR_INVALID_COMPUTERNAME).
                Dim name = CStr(args(0))
                If name = "" OrElse Not name.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "-"c) Then Return 1210UI
                ' As on Windows, Name stays until the restart.
                Me("PendingName") = name
            Case "JoinDomainOrWorkgroup"
                ' Joining a domain needs its controller, and none can be reached from here.
                If (CInt(args(4)) And 1) <> 0 Then Return 1355UI
                Me("Workgroup") = args(0)
                Me("Domain") = args(0)
                Me("PartOfDomain") = False
            Case Else
                Throw New ManagementException("Invalid method")
        End Select
        Owner.Save()
        Return 0UI
    End Function

    ''' <summary>Win32_NetworkAdapterConfiguration's EnableStatic, SetGateways and SetDNSServerSearchOrder.</summary>
    Public Function InvokeMethod(methodName As String, inParameters As ManagementBaseObject, options As InvokeMethodOptions) As ManagementBaseObject
        Select Case methodName
            Case "EnableStatic"
                Me("IPAddress") = inParameters("IPAddress")
                Me("IPSubnet") = inParameters("SubnetMask")
                Me("DHCPEnabled") = False
            Case "SetGateways"
                Me("DefaultIPGateway") = inParameters("DefaultIPGateway")
            Case "SetDNSServerSearchOrder"
                Me("DNSServerSearchOrder") = inParameters("DNSServerSearchOrder")
            Case Else
                Throw New ManagementException("Invalid method")
        End Select
        Owner.Save()
        Dim outParameters As New ManagementBaseObject()
        outParameters("ReturnValue") = 0UI
        Return outParameters
    End Function
End Class

Public Class ManagementClass
    Private ReadOnly ClassName As String

    Public Sub New(path As String)
        ClassName = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Dim instances As New ManagementObjectCollection()
        instances.AddRange(Repository.Load().Where(Function(o) String.Equals(o.ClassName, ClassName, StringComparison.OrdinalIgnoreCase)))
        Return instances
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementPath
    Public Property Server As String
    Public Property NamespacePath As String
    Public Property RelativePath As String
End Class

Public Class InvokeMethodOptions
End Class

Public Class ManagementException
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

''' <summary>The repository file's instances, in file order.</summary>
Friend Class Repository
    Inherits List(Of ManagementObject)

    ' These come back typed, as WMI gives them; the other values are strings.
    Private Shared ReadOnly ArrayProperties As String() = {"IPAddress", "IPSubnet", "DefaultIPGateway", "DNSServerSearchOrder"}
    Private Shared ReadOnly BooleanProperties As String() = {"IPEnabled", "PartOfDomain", "DHCPEnabled"}

    Private Shared ReadOnly Property FilePath As String
        Get
            Return Environment.GetEnvironmentVariable("WMI_REPOSITORY")
        End Get
    End Property

    Shared Function Load() As Repository
        Dim instances As New Repository()
        For Each line In File.ReadAllLines(FilePath)
            If line.StartsWith("[") Then
                instances.Add(New ManagementObject(line.Trim("["c, "]"c), instances))
            ElseIf line.Contains("=") Then
                Dim pair = line.Split({"="c}, 2)
                instances.Last()(pair(0)) = Parse(pair(0), pair(1))
            End If
        Next
        Return instances
    End Function

    Private Shared Function Parse(name As String, text As String) As Object
        If text = "" Then Return Nothing
        If ArrayProperties.Contains(name, StringComparer.OrdinalIgnoreCase) Then Return text.Split(","c)
        If BooleanProperties.Contains(name, StringComparer.OrdinalIgnoreCase) Then Return Boolean.Parse(text)
        Return text
    End Function

    Sub Save()
        Dim lines As New List(Of String)
        For Each instance In Me
            lines.Add("[" & instance.ClassName & "]")
            For Each p In instance.Properties
                lines.Add(p.Key & "=" & If(TypeOf p.Value Is String(), String.Join(",", CType(p.Value, String())), CStr(p.Value)))
            Next
            lines.Add("")
        Next
        File.WriteAllLines(FilePath, lines)
    End Sub
End Class
