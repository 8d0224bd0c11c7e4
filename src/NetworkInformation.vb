Imports System.Management

''' <summary>
''' The local computer's membership in a workgroup or domain, read through WMI's
''' Win32_ComputerSystem.
''' </summary>
Public Class NetworkInformation

    Public Enum JoinStatus
        Unknown
        Workgroup
        Domain
    End Enum

    Public ReadOnly Property Status As JoinStatus
    ''' <summary>The name of the workgroup or domain.</summary>
    Public ReadOnly Property DomainName As String

    ''' <summary>
    ''' Private, so LocalComputer is the only way to get an instance, and both values stay fixed
    ''' once it is built.
    ''' </summary>
    Private Sub New(status As JoinStatus, domainName As String)
        Me.Status = status
        Me.DomainName = domainName
    End Sub

    ''' <summary>
    ''' Queries WMI anew on each read. Only the first Win32_ComputerSystem instance counts, since
    ''' both branches return during the first pass of the loop. With no instances the result is
    ''' Unknown with no name.
    ''' </summary>
    Public Shared ReadOnly Property LocalComputer As NetworkInformation
        Get
            Dim objClass As New ManagementClass("Win32_ComputerSystem")
            For Each objComputerSystem As ManagementObject In objClass.GetInstances()
                If CType(objComputerSystem.Item("PartOfDomain"), Boolean) Then
                    Return New NetworkInformation(JoinStatus.Domain, objComputerSystem.Item("Domain"))
                End If
                ' Outside a domain the name comes from Workgroup instead of Domain.
                Return New NetworkInformation(JoinStatus.Workgroup, objComputerSystem.Item("Workgroup"))
            Next
            Return New NetworkInformation(JoinStatus.Unknown, Nothing)
        End Get
    End Property
End Class
