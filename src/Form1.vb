' Shows this computer's host name, workgroup or domain, and one adapter's IPv4 address, subnet,
' gateway and DNS, and lets the user write new values through WMI and netsh. On load it relaunches
' itself elevated when it is not running as administrator. It then fills the old and new text
' boxes from the same sources, so the new ones start out as the current settings. Every apply
' button reads only the new boxes. Those that rename the computer and join a workgroup end with an
' immediate reboot, while the IP-only and DHCP-only ones restart the application so that Load
' re-reads the live values.
Imports System.Management
Imports System.Security.Principal

Public Class Form1

    ''' <summary>
    ''' The link is marked visited before Process.Start, so it changes color even when the browser
    ''' fails to start. Any exception from the start becomes a generic message instead of
    ''' propagating.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            LinkLabel2.LinkVisited = True
            System.Diagnostics.Process.Start("https://blog.example/")
        Catch ex As System.Exception
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the other link: mark it visited, try to open the page, and show
    ''' a message on failure.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            LinkLabel1.LinkVisited = True
            System.Diagnostics.Process.Start("http://homepage.example")
        Catch ex As System.Exception
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub

    ''' <summary>
    ''' Under UAC, an administrator's non-elevated token does not report the Administrator role, so
    ''' this returns True only once the process runs elevated. Load relies on this to decide whether
    ''' to relaunch.
    ''' </summary>
    Function IsRunningAsAdministrator() As Boolean
        Dim currentIdentity = WindowsIdentity.GetCurrent()
        Dim principal = New WindowsPrincipal(currentIdentity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Not elevated: a second copy of the executable is started with the "runas" verb, and this
        ' copy asks to exit.
        If Not IsRunningAsAdministrator() Then
            Dim processInfo As ProcessStartInfo = New ProcessStartInfo()
            processInfo.UseShellExecute = True
            ' CodeBase gives the entry assembly's location in URI form, and shell execution
            ' accepts it as the target to run.
            processInfo.FileName = System.Reflection.Assembly.GetEntryAssembly().CodeBase
            ' "runas" with UseShellExecute asks for elevation, and Process.Start throws if the
            ' user declines the prompt; this instance then closes all the same.
            processInfo.Verb = "runas"
            Try
                Process.Start(processInfo)
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            ' Application.Exit does not end this method, so the rest of Load still runs in the
            ' non-elevated instance before it closes.
            Application.Exit()
        Else
            ' In the elevated instance, the asterisk appended to the title marks elevation, and
            ' the form stays on top but out of the taskbar.
            Me.Text = Me.Text + "*"
            Me.ShowInTaskbar = False
            Me.Visible = True
            Me.TopMost = True
            Me.WindowState = FormWindowState.Normal
            Me.Opacity = 1
        End If

        Dim strHostName As String

        ' Retrieve the host name
        strHostName = System.Net.Dns.GetHostName()
        ' Rename later uses the same GetHostName value to address the Win32_ComputerSystem
        ' instance, so this box shows the name that will be replaced.
        txtOldName.Text = strHostName
        Dim ni As NetworkInformation

        ' Get NetworkInformation object for the local machine.
        ni = NetworkInformation.LocalComputer

        ' Determine if machine is in a Workgroup/Domain, or if status is Unknown.
        If (ni.Status = NetworkInformation.JoinStatus.Workgroup) Or (ni.Status = NetworkInformation.JoinStatus.Domain) Then
            'Places the name of the Workgroup or Domain in the TextBox.
            txtOldGroup.Text = ni.DomainName
        Else
            ' Only when WMI lists no computer, so there is none to join a workgroup on apply.
            txtOldGroup.Text = "You are not in a domain or workgroup"
        End If

        ' Copying the old values into the new boxes means an apply without edits writes back the
        ' current name and workgroup.
        txtNewGroup.Text = txtOldGroup.Text
        txtNewName.Text = txtOldName.Text
        ' This default stays only when no adapter below qualifies or it has no DNS servers.
        txtnewdns.Text = "168.126.63.1"

        ' Each iteration that qualifies overwrites the boxes, so the adapter WMI lists last with
        ' an address, subnet and gateway is the one shown. For example, with a wired adapter that
        ' has a gateway and a second adapter without one, only the wired adapter's values appear.
        Dim objMC As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim objMOC As ManagementObjectCollection = objMC.GetInstances()
        Dim objMO As ManagementObject

        For Each objMO In objMOC
            If Not objMO.Item("IPAddress") Is Nothing AndAlso TypeOf objMO.Item("IPAddress") Is Array Then
                Dim strIPAddress As String() = CType(objMO.Item("IPAddress"), String())
                Dim strSubnetMask As String() = CType(objMO.Item("IPSubnet"), String())
                Dim strDefaultGateway As String() = CType(objMO.Item("DefaultIPGateway"), String())
                Dim strDNSserver As String() = CType(objMO.Item("DNSServerSearchOrder"), String())

                ' Only element 0 of each array is used. An adapter lacking a subnet or gateway
                ' array is passed over and leaves earlier values untouched.
                If Not strIPAddress Is Nothing And Not strSubnetMask Is Nothing And Not strDefaultGateway Is Nothing Then
                    txtOldIp.Text = strIPAddress.GetValue(0)
                    txtNewIp.Text = strIPAddress.GetValue(0)
                    txtoldsub.Text = strSubnetMask.GetValue(0)
                    txtnewsub.Text = strSubnetMask.GetValue(0)
                    txtoldgate.Text = strDefaultGateway.GetValue(0)
                    txtnewgate.Text = strDefaultGateway.GetValue(0)
                    ' With no DNS list, the old DNS box stays as it was, and the new one keeps the
                    ' default or an earlier adapter's value.
                    If Not strDNSserver Is Nothing Then
                        txtolddns.Text = strDNSserver.GetValue(0)
                        txtnewdns.Text = strDNSserver.GetValue(0)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the name, workgroup and static IPv4 settings from the new boxes, in that order, and
    ''' then reboots. Answering No exits before anything is changed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim box As MsgBoxResult
        box = MsgBox("컴퓨터의 정보를 변경하려면 예를 누르고 조금 기다리세요." & vbNewLine &
                "(예를 누르면 수정 후 컴퓨터가 바로 재부팅되니 유의하세요.)", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "설정 변경")

        Try
            If box = MsgBoxResult.No Then Exit Sub

            'Computer name part
            Dim objPath As New ManagementPath()
            With objPath
                .Server = System.Net.Dns.GetHostName
                .NamespacePath = "root\CIMV2"
                ' The key path selects the Win32_ComputerSystem instance by the current host name.
                ' Rename receives only the new name and no credentials.
                .RelativePath = "Win32_Computersystem.Name='" & .Server & "'"
            End With
            Dim objNewName As New ManagementObject(objPath)
            Dim parameter(0) As Object
            parameter(0) = txtNewName.Text
            ' A nonzero return value is the error code, such as for an invalid name.
            If objNewName.InvokeMethod("Rename", parameter) <> 0 Then Throw New Exception("컴퓨터 이름을 바꾸지 못했습니다.")

            'Workgroup part
            Dim laArg(0 To 4) As String

            Dim objComputerSystem As ManagementObject, objComputerSystems As ManagementObjectCollection
            Dim objClass As New ManagementClass("Win32_ComputerSystem")
            objComputerSystems = objClass.GetInstances()
            ' The join runs once per Win32_ComputerSystem instance. It passes the new group name,
            ' empty password, user and OU, and join options "0", which asks for a workgroup rather
            ' than a domain join.
            For Each objComputerSystem In objComputerSystems
                laArg(0) = txtNewGroup.Text
                laArg(1) = ""
                laArg(2) = ""
                laArg(3) = ""
                laArg(4) = "0"
                If objComputerSystem.InvokeMethod("JoinDomainOrWorkgroup", laArg) <> 0 Then Throw New Exception("작업 그룹을 바꾸지 못했습니다.")
            Next

            'IP part
            Dim IPAddress As String = txtNewIp.Text
            Dim SubNet As String = txtnewsub.Text
            Dim Gateway As String = txtnewgate.Text
            Dim DNS As String = txtnewdns.Text + ",168.126.63.2"

            Dim objCfgClass As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim objNetAdapterCols As ManagementObjectCollection = objCfgClass.GetInstances()
            For Each objNetAdapterCfg As ManagementObject In objNetAdapterCols
                ' The same address, mask, gateway and DNS go to every IP-enabled adapter. The
                ' return values of these three calls are not examined, so only exceptions reach
                ' the Catch.
                If CType(objNetAdapterCfg.Item("IPEnabled"), Boolean) Then

                    Dim objMPM As ManagementBaseObject = Nothing
                    Dim objMPM2 As ManagementBaseObject = Nothing

                    objMPM = objNetAdapterCfg.GetMethodParameters("EnableStatic")
                    objMPM2 = objNetAdapterCfg.GetMethodParameters("SetGateways")
                    Dim objMPM3 As ManagementBaseObject = objNetAdapterCfg.GetMethodParameters("SetDNSServerSearchOrder")

                    ' EnableStatic takes parallel arrays of addresses and masks, here one of each.
                    ' SetGateways gets one gateway with cost metric 1.
                    objMPM2("DefaultIPGateway") = New String() {Gateway}
                    objMPM2("GatewayCostMetric") = New Integer() {1}
                    objMPM("IPAddress") = New String() {IPAddress}
                    objMPM("SubnetMask") = New String() {SubNet}

                    ' The address and mask are set first, then the gateway, then the DNS list,
                    ' each with its own parameter object.
                    objNetAdapterCfg.InvokeMethod("EnableStatic", objMPM, Nothing)
                    objNetAdapterCfg.InvokeMethod("SetGateways", objMPM2, Nothing)

                    objMPM3 = objNetAdapterCfg.GetMethodParameters("SetDNSServerSearchOrder")
                    objMPM3("DNSServerSearchOrder") = Split(DNS, ",")
                    objNetAdapterCfg.InvokeMethod("SetDNSServerSearchOrder", objMPM3, Nothing)

                End If
            Next

            MessageBox.Show("설정이 정상적으로 수정되었습니다." + vbNewLine + "확인을 누르면 컴퓨터가 바로 재부팅됩니다.")
        Catch ex As Exception
            MessageBox.Show("설정 수정에 오류가 생겼습니다." + vbNewLine + ex.Message + vbNewLine + ex.StackTrace)
            Exit Sub
        End Try
        ' This is reached only when no WMI call above threw and Rename and the join returned 0,
        ' because the Catch exits first. /t 00 restarts with no delay, and the new name applies
        ' only after this restart.
        Process.Start("ShutDown", "/r /t 00")
    End Sub

    ''' <summary>
    ''' Applies the same static IP settings as the full apply, without renaming, joining or
    ''' rebooting. Application.Restart then relaunches the program so Load shows the values now in
    ''' effect.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim box As MsgBoxResult
        box = MsgBox("컴퓨터의 정보를 변경하려면 예를 누르고 조금 기다리세요.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "설정 변경")

        Try
            If box = MsgBoxResult.No Then Exit Sub

            'IP part
            Dim IPAddress As String = txtNewIp.Text
            Dim SubNet As String = txtnewsub.Text
            Dim Gateway As String = txtnewgate.Text
            Dim DNS As String = txtnewdns.Text + ",168.126.63.2"

            Dim objCfgClass As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim objNetAdapterCols As ManagementObjectCollection = objCfgClass.GetInstances()
            For Each objNetAdapterCfg As ManagementObject In objNetAdapterCols
                If CType(objNetAdapterCfg.Item("IPEnabled"), Boolean) Then

                    Dim objMPM As ManagementBaseObject = Nothing
                    Dim objMPM2 As ManagementBaseObject = Nothing

                    objMPM = objNetAdapterCfg.GetMethodParameters("EnableStatic")
                    objMPM2 = objNetAdapterCfg.GetMethodParameters("SetGateways")
                    Dim objMPM3 As ManagementBaseObject = objNetAdapterCfg.GetMethodParameters("SetDNSServerSearchOrder")

                    objMPM2("DefaultIPGateway") = New String() {Gateway}
                    objMPM2("GatewayCostMetric") = New Integer() {1}
                    objMPM("IPAddress") = New String() {IPAddress}
                    objMPM("SubnetMask") = New String() {SubNet}

                    objNetAdapterCfg.InvokeMethod("EnableStatic", objMPM, Nothing)
                    objNetAdapterCfg.InvokeMethod("SetGateways", objMPM2, Nothing)

                    objMPM3 = objNetAdapterCfg.GetMethodParameters("SetDNSServerSearchOrder")
                    objMPM3("DNSServerSearchOrder") = Split(DNS, ",")
                    objNetAdapterCfg.InvokeMethod("SetDNSServerSearchOrder", objMPM3, Nothing)

                End If
            Next


            MessageBox.Show("설정이 정상적으로 수정되었습니다." + vbNewLine + "확인을 누르면 새로고침 됩니다.")
        Catch ex As Exception
            MessageBox.Show("설정 수정에 오류가 생겼습니다." + vbNewLine + ex.Message + vbNewLine + ex.StackTrace)
            Exit Sub
        End Try
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Runs netsh twice to switch the interface named in the arguments to DHCP, once for the
    ''' address and once for DNS. Process.Start returns without waiting for netsh, so the message
    ''' and restart can come before the change finishes. Failures inside netsh never reach the
    ''' Catch; only a failure to start it does.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim box As MsgBoxResult
        box = MsgBox("컴퓨터의 정보를 변경하려면 예를 누르고 조금 기다리세요.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "설정 변경")

        Try
            If box = MsgBoxResult.No Then Exit Sub

            Process.Start("netsh", "interface ip set address ""이더넷"" dhcp")
            Process.Start("netsh", "interface ip set dns name=""이더넷"" dhcp")
            MessageBox.Show("설정이 정상적으로 수정되었습니다." + vbNewLine + "확인을 누르면 새로고침 됩니다.")
        Catch ex As Exception
            MessageBox.Show("설정 수정에 오류가 생겼습니다." + vbNewLine + ex.Message + vbNewLine + ex.StackTrace)
            Exit Sub
        End Try
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Renames the PC, sets the workgroup, switches the adapter to DHCP, then restarts.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim box As MsgBoxResult
        box = MsgBox("컴퓨터의 정보를 변경하려면 예를 누르고 조금 기다리세요." & vbNewLine &
                     "(예를 누르면 수정 후 컴퓨터가 바로 재부팅되니 유의하세요.)", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "설정 변경")

        ' Renames and joins the workgroup as the static apply does, and then hands address and DNS
        ' to DHCP through netsh instead of WMI.
        Try
            If box = MsgBoxResult.No Then Exit Sub

            'Computer name part
            Dim objPath As New ManagementPath()
            With objPath
                .Server = System.Net.Dns.GetHostName
                .NamespacePath = "root\CIMV2"
                .RelativePath = "Win32_Computersystem.Name='" & .Server & "'"
            End With
            Dim objNewName As New ManagementObject(objPath)
            Dim parameter(0) As Object
            parameter(0) = txtNewName.Text
            If objNewName.InvokeMethod("Rename", parameter) <> 0 Then Throw New Exception("컴퓨터 이름을 바꾸지 못했습니다.")

            'Workgroup part
            Dim laArg(0 To 4) As String

            Dim objComputerSystem As ManagementObject, objComputerSystems As ManagementObjectCollection
            Dim objClass As New ManagementClass("Win32_ComputerSystem")
            objComputerSystems = objClass.GetInstances()
            For Each objComputerSystem In objComputerSystems
                laArg(0) = txtNewGroup.Text
                laArg(1) = ""
                laArg(2) = ""
                laArg(3) = ""
                laArg(4) = "0"
                If objComputerSystem.InvokeMethod("JoinDomainOrWorkgroup", laArg) <> 0 Then Throw New Exception("작업 그룹을 바꾸지 못했습니다.")
            Next

            Process.Start("netsh", "interface ip set address ""이더넷"" dhcp")
            Process.Start("netsh", "interface ip set dns name=""이더넷"" dhcp")
            MessageBox.Show("설정이 정상적으로 수정되었습니다." + vbNewLine + "확인을 누르면 컴퓨터가 바로 재부팅됩니다.")
        Catch ex As Exception
            MessageBox.Show("설정 수정에 오류가 생겼습니다." + vbNewLine + ex.Message + vbNewLine + ex.StackTrace)
            Exit Sub
        End Try
        ' Reached only when nothing threw. A nonzero result from Rename or the join throws, so
        ' either one also skips the reboot.
        Process.Start("ShutDown", "/r /t 00")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The first six lines of com_set.txt fill name, workgroup, IP, subnet, gateway and DNS in
        ' that order. A missing file or fewer than six lines is told in a message.
        Dim sFileName As String = Application.StartupPath & "\com_set.txt"
        Try
            ' Each line is assigned in turn, so a short file fills some boxes before the index
            ' fails. For example, a three-line file sets the name, workgroup and IP, and then the
            ' message appears. Lines after the sixth are ignored.
            Dim arrLines As String() = System.IO.File.ReadAllLines(sFileName)
            txtNewName.Text = arrLines(0)
            txtNewGroup.Text = arrLines(1)
            txtNewIp.Text = arrLines(2)
            txtnewsub.Text = arrLines(3)
            txtnewgate.Text = arrLines(4)
            txtnewdns.Text = arrLines(5)
        Catch ex As Exception
            MessageBox.Show("com_set.txt 파일을 읽지 못했습니다." + vbNewLine + ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Passing ncpa.cpl to control.exe opens the Network Connections window. Shell returns
        ' without waiting for it.
        Shell("C:\Windows\System32\control.exe ncpa.cpl", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Load is the only place that fills the old boxes, so relaunching refreshes them and
        ' resets the new boxes to the current values.
        Application.Restart()
    End Sub
End Class
