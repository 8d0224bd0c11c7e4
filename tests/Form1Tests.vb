Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Each job through Form1 as the program shows it, on a WMI repository of its own; ShutDown and
''' netsh are the stand-ins in stubs/bin, which the test command puts on PATH.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' It has no Name line, so a lookup of Win32_ComputerSystem by this host's name matches it;
    ''' adding a Name line makes that lookup throw.
    ''' </summary>
    Private Const Computer As String = "[Win32_ComputerSystem]
Workgroup=W
Domain=W
PartOfDomain=False
"
    ' The second adapter has no gateway, so Form1_Load skips it.
    Private Const Adapters As String = "[Win32_NetworkAdapterConfiguration]
IPEnabled=True
IPAddress=192.0.2.10
IPSubnet=255.255.255.0
DefaultIPGateway=192.0.2.1
DNSServerSearchOrder=192.0.2.53
[Win32_NetworkAdapterConfiguration]
IPEnabled=False
IPAddress=198.51.100.7
IPSubnet=255.255.0.0
"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh random folder holding
    ''' its own repository and call log.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly repository As String = Path.Combine(folder, "wmi.txt")
    Private ReadOnly log As String = Path.Combine(folder, "stub.log")
    Private form As Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' These variables are process-wide, and Repository.Load rereads WMI_REPOSITORY on every
        ' load, so the program and these tests both read this one file.
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", repository)
        Environment.SetEnvironmentVariable("STUB_LOG", log)
    End Sub

    ''' <summary>
    ''' Removes the folder along with the repository and log; the variables still point there until
    ''' the next test's constructor resets them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Shows Form1 on a repository holding the text and runs the steps on that form's own thread:
    ''' under Mono, boxes on a thread where an earlier form was shown close at once.
    ''' </summary>
    Private Sub WithForm(repositoryText As String, steps As Action)
        ' Written before Form1 is built, because its load reads the repository.
        File.WriteAllText(repository, repositoryText)
        ' An exception on the UI thread would not fail the test by itself, so it is captured here
        ' and rethrown on the test thread at the end with its original stack.
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     ' Mono's X11 layer fails on the cursor of a window that opens under the
                                     ' pointer and then closes every form, so the pointer stays in a corner.
                                     Cursor.Position = Screen.PrimaryScreen.Bounds.Size - New Drawing.Size(1, 1)
                                     ' Kept in the field so the steps, and the assertions inside
                                     ' them, can reach the controls.
                                     form = New Form1()
                                     form.Show()
                                     steps()
                                 Catch ex As Exception
                                     failure = ExceptionDispatchInfo.Capture(ex)
                                 Finally
                                     form.Dispose()
                                 End Try
                             End Sub)
        ' Windows Forms needs a single-threaded apartment, which must be set before Start.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' Blocks until the steps have run and the form is disposed, so assertions after WithForm
        ' see the repository as the program left it.
        ui.Join()
        failure?.Throw()
    End Sub

    ''' <summary>Clicks the button and answers every box it opens as a user would.</summary>
    Private Sub Click(button As Button, answer As DialogResult)
        ' A Windows Forms timer ticks on this UI thread, and a modal box opened by the click keeps
        ' pumping messages. The ticks therefore run every 100 ms while PerformClick is still
        ' waiting, and they close the box by setting its DialogResult.
        Using timer As New Windows.Forms.Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Copied to a list first because setting DialogResult
                                       ' closes the box and changes OpenForms during the loop.
                                       ' Every form other than Form1 gets the same answer, so each
                                       ' box in a chain is answered alike.
                                       For Each box In Application.OpenForms.OfType(Of Form).Where(Function(f) Not TypeOf f Is Form1).ToList()
                                           box.DialogResult = answer
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
    End Sub

    ''' <summary>The instances of a class in the repository, read as the program reads them.</summary>
    Private Function Instances(className As String) As ManagementObject()
        ' ManagementClass reloads the file on each call, so this sees what the program saved
        ' rather than a copy held in memory.
        Return New ManagementClass(className).GetInstances().ToArray()
    End Function

    ''' <summary>The calls that the ShutDown and netsh stand-ins recorded.</summary>
    Private Function Calls() As String()
        ' No file means nothing has been recorded yet, which counts as no calls.
        Return If(File.Exists(log), File.ReadAllLines(log), {})
    End Function

    ' Waits for the stand-ins, which Process.Start does not wait for.
    Private Function CallsWhenThere(count As Integer) As String()
        ' Polls at most 50 times at 100 ms, about five seconds, and returns early once count lines
        ' are there. When fewer arrive it returns what there is, so each Assert.Empty check waits
        ' the full five seconds.
        For i = 1 To 50
            If Calls().Length >= count Then Exit For
            Thread.Sleep(100)
        Next
        Return Calls()
    End Function

    <Fact>
    Public Sub StartShowsTheWorkgroupAndTheAdapterInBothColumns()
        WithForm(Computer & Adapters,
            Sub()
                Assert.EndsWith("*", form.Text)
                Dim shown = {Net.Dns.GetHostName(), "W", "192.0.2.10", "255.255.255.0", "192.0.2.1", "192.0.2.53"}
                Assert.Equal(shown, {form.txtOldName.Text, form.txtOldGroup.Text, form.txtOldIp.Text, form.txtoldsub.Text, form.txtoldgate.Text, form.txtolddns.Text})
                ' On start, the new column repeats the old one box for box.
                Assert.Equal(shown, {form.txtNewName.Text, form.txtNewGroup.Text, form.txtNewIp.Text, form.txtnewsub.Text, form.txtnewgate.Text, form.txtnewdns.Text})
            End Sub)
    End Sub

    <Fact>
    Public Sub StartShowsTheDomainAndAnAdapterWithNoDnsServers()
        ' PartOfDomain=True sends NetworkInformation down its Domain branch. The removed DNS line
        ' leaves a blank line, which Load skips, so the adapter has no DNSServerSearchOrder at
        ' all.
        WithForm(Computer.Replace("PartOfDomain=False", "PartOfDomain=True").Replace("Domain=W", "Domain=CORP") & Adapters.Replace("DNSServerSearchOrder=192.0.2.53", ""),
            Sub()
                Assert.Equal({"CORP", "CORP"}, {form.txtOldGroup.Text, form.txtNewGroup.Text})
                Assert.Equal({"192.0.2.1", "168.126.63.1"}, {form.txtoldgate.Text, form.txtnewdns.Text})
                Assert.False(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub IpOnlyLandsOnEveryEnabledAdapterAndRestartsTheProgram()
        WithForm(Computer & Adapters,
            Sub()
                form.txtNewIp.Text = "192.0.2.20"
                form.txtnewsub.Text = "255.255.255.128"
                form.txtnewgate.Text = "192.0.2.126"
                form.txtnewdns.Text = "192.0.2.99"

                ' Application.Restart can't relaunch a test host.
                Assert.Throws(Of NotSupportedException)(Sub() Click(form.Button4, DialogResult.Yes))
            End Sub)

        ' Indexes follow file order: configs(0) is the enabled adapter, and configs(1) is the
        ' disabled one, which keeps its address.
        Dim configs = Instances("Win32_NetworkAdapterConfiguration")
        ' Array properties are read back as string arrays, since Parse splits them at commas.
        Assert.Equal({"192.0.2.20"}, configs(0)("IPAddress"))
        Assert.Equal({"255.255.255.128"}, configs(0)("IPSubnet"))
        Assert.Equal({"192.0.2.126"}, configs(0)("DefaultIPGateway"))
        Assert.Equal({"192.0.2.99", "168.126.63.2"}, configs(0)("DNSServerSearchOrder"))
        Assert.Equal({"198.51.100.7"}, configs(1)("IPAddress"))
        ' The second adapter never had a DefaultIPGateway line, so it still reads Nothing.
        Assert.Null(configs(1)("DefaultIPGateway"))
    End Sub

    <Fact>
    Public Sub AllLandsAndRestartsTheComputer()
        WithForm(Computer & Adapters,
            Sub()
                form.txtNewName.Text = "PC-2"
                form.txtNewGroup.Text = "SALES"
                form.txtNewIp.Text = "192.0.2.20"
                Click(form.Button1, DialogResult.Yes)
            End Sub)

        Dim pc = Instances("Win32_ComputerSystem")(0)
        ' Rename leaves Name alone and records PendingName, so the new name shows only there.
        Assert.Equal("PC-2", pc("PendingName"))
        Assert.Equal("SALES", pc("Workgroup"))
        Assert.Equal({"192.0.2.20"}, Instances("Win32_NetworkAdapterConfiguration")(0)("IPAddress"))
        Assert.Equal({"ShutDown /r /t 00"}, CallsWhenThere(1))
    End Sub

    <Fact>
    Public Sub NoChangesNothing()
        WithForm(Computer & Adapters,
            Sub()
                form.txtNewGroup.Text = "SALES"
                Click(form.Button1, DialogResult.No)
            End Sub)

        ' Save would write a blank line after each instance, so text that is unchanged proves
        ' nothing was written.
        Assert.Equal(Computer & Adapters, File.ReadAllText(repository))
        Assert.Empty(CallsWhenThere(1))
    End Sub

    <Fact>
    Public Sub AFailedWmiCallNeitherGoesOnNorRestarts()
        ' Rename finds no computer by this host's name, so the workgroup is left alone.
        WithForm(Computer.Replace("Workgroup=W", "Name=ELSEWHERE" & vbLf & "Workgroup=W") & Adapters,
            Sub()
                form.txtNewGroup.Text = "SALES"
                Click(form.Button1, DialogResult.Yes)
            End Sub)

        Assert.Equal("W", Instances("Win32_ComputerSystem")(0)("Workgroup"))
        Assert.Empty(CallsWhenThere(1))

        ' A space makes the name invalid, so Rename returns an error code.
        WithForm(Computer & Adapters,
            Sub()
                form.txtNewName.Text = "PC 2"
                form.txtNewGroup.Text = "SALES"
                Click(form.Button1, DialogResult.Yes)
            End Sub)

        Assert.Equal("W", Instances("Win32_ComputerSystem")(0)("Workgroup"))
        Assert.Empty(CallsWhenThere(1))
    End Sub

    <Fact>
    Public Sub DhcpOnlySwitchesTheAdapter()
        WithForm(Computer & Adapters,
            Sub() Assert.Throws(Of NotSupportedException)(Sub() Click(form.Button3, DialogResult.Yes)))

        ' Each netsh command runs as its own process, so the test waits for two lines and checks
        ' them in any order.
        Dim calls = CallsWhenThere(2)
        Assert.Contains("netsh interface ip set address 이더넷 dhcp", calls)
        Assert.Contains("netsh interface ip set dns name=이더넷 dhcp", calls)
    End Sub

    <Fact>
    Public Sub NameGroupAndDhcpLandAndRestartTheComputer()
        WithForm(Computer & Adapters,
            Sub()
                form.txtNewName.Text = "PC-2"
                form.txtNewGroup.Text = "SALES"
                Click(form.Button2, DialogResult.Yes)
            End Sub)

        Dim pc = Instances("Win32_ComputerSystem")(0)
        Assert.Equal("PC-2", pc("PendingName"))
        Assert.Equal("SALES", pc("Workgroup"))
        ' Three separate processes may log in any order, hence Contains rather than a fixed list.
        Dim calls = CallsWhenThere(3)
        Assert.Contains("ShutDown /r /t 00", calls)
        Assert.Contains("netsh interface ip set address 이더넷 dhcp", calls)
        Assert.Contains("netsh interface ip set dns name=이더넷 dhcp", calls)
    End Sub

    <Fact>
    Public Sub DefaultsFillTheSixNewBoxesFromComSet()
        Dim lines = {"PC-3", "LAB", "192.0.2.30", "255.255.255.0", "192.0.2.254", "192.0.2.53"}
        ' The file sits beside the running program, with one value per line in box order, and the
        ' Finally deletes it even when the test fails.
        Dim comSet = Path.Combine(Application.StartupPath, "com_set.txt")
        File.WriteAllLines(comSet, lines)
        Try
            WithForm(Computer & Adapters,
                Sub()
                    form.Button5.PerformClick()
                    Assert.Equal(lines, {form.txtNewName.Text, form.txtNewGroup.Text, form.txtNewIp.Text, form.txtnewsub.Text, form.txtnewgate.Text, form.txtnewdns.Text})
                End Sub)
        Finally
            File.Delete(comSet)
        End Try
    End Sub
End Class
