' All tests share the scu.dat beside the test exe and the one WinForms thread, so none runs in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain through its Load and button clicks against a real scu.dat and host executables in
''' the test exe's folder, then checks the file, the form state and the message box captions. The
''' constructor clears leftovers so each test starts from an empty folder. Open seeds scu.dat and
''' shows the form, and Click presses a button while a timer dismisses any modal boxes and collects
''' their captions.
''' </summary>
Public Class frmMainTests
    Private ReadOnly AppPath As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\"
    Private ReadOnly Hosts() As String = {"SELRODEX Commander.exe", "DraneLio Commander.exe"}

    Public Sub New()
        For Each f As String In {"scu.dat", "host.log", Hosts(0), Hosts(1)}
            ' Both a directory and a file are removed because the write-failure test leaves a
            ' directory named scu.dat behind.
            If IO.Directory.Exists(AppPath & f) Then IO.Directory.Delete(AppPath & f)
            If IO.File.Exists(AppPath & f) Then IO.File.Delete(AppPath & f)
        Next
    End Sub

    ' Writes scu.dat (unless data is Nothing) and shows the form, which runs its Load.
    Private Function Open(data As String) As frmMain
        If data IsNot Nothing Then IO.File.WriteAllText(AppPath & "scu.dat", data)
        Dim frm As New frmMain
        frm.Show()
        Return frm
    End Function

    ' Clicks a button; a timer closes each message box it opens and records its caption.
    Private Function Click(frm As frmMain, button As String) As List(Of String)
        Dim captions As New List(Of String)
        ' PerformClick blocks inside each modal box, and the 100 ms timer keeps ticking on the
        ' message loop that box runs.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' OpenForms is copied to a list first because closing a box
                                 ' changes the collection during enumeration.
                                 For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     ' Only modal forms are closed, so frmMain, opened with Show,
                                     ' stays open.
                                     If box.Modal Then captions.Add(box.Text) : box.Close()
                                 Next
                             End Sub
        tmr.Start()
        CType(frm.Controls(button), Button).PerformClick()
        tmr.Stop()
        ' Application.Exit leaves a quit message that would end the next message box at once.
        Application.DoEvents()
        Return captions
    End Function

    <Theory>
    <InlineData("http://localhost/u" & vbLf & "2.5", 2.5)>
    <InlineData("http://localhost/u" & vbCrLf & "2.5" & vbCrLf, 2.5)>
    <InlineData("http://localhost/u" & vbLf & "abc", 0)>
    Public Sub Open_ReadsUrlAndVersion(data As String, version As Double)
        Dim frm = Open(data)
        Assert.Equal("http://localhost/u", frm.URL)
        Assert.Equal(version, frm.SCCurrVer)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Reset_WritesUrlAndVersionZero()
        Dim frm = Open("http://localhost/u" & vbCrLf & "2.5")
        Assert.Equal({"Complete!"}, Click(frm, "cmdReset"))
        ' Reset is expected to write an LF separator even when the input used CRLF, with the
        ' version set to 0.
        Assert.Equal("http://localhost/u" & vbLf & "0", IO.File.ReadAllText(AppPath & "scu.dat"))
        Assert.True(frm.Controls("cmdRelaunch").Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Reset_RefusedWithoutScuDat()
        Dim frm = Open(Nothing)
        Assert.Equal({"scu.dat unreadable"}, Click(frm, "cmdReset"))
        Assert.False(IO.File.Exists(AppPath & "scu.dat"))
        Assert.False(frm.Controls("cmdRelaunch").Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Reset_FailsWhenScuDatCannotBeWritten()
        Dim frm = Open("http://localhost/u" & vbLf & "2.5")
        IO.File.Delete(AppPath & "scu.dat")
        ' Replacing the file with a same-named directory makes the write fail after Load has
        ' already read the data.
        IO.Directory.CreateDirectory(AppPath & "scu.dat")
        Assert.Equal({"Failed!"}, Click(frm, "cmdReset"))
        Assert.False(frm.Controls("cmdRelaunch").Enabled)
        frm.Close()
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub Relaunch_StartsHostAndExits(host As Integer)
        ' The same stub is installed under either host name, and the test expects it to write
        ' host.log.
        IO.File.Copy(AppPath & "..\..\..\..\stubs\" & Hosts(0), AppPath & Hosts(host))
        Dim frm = Open("http://localhost/u" & vbLf & "2.5")
        Click(frm, "cmdReset")
        Click(frm, "cmdRelaunch")
        Dim waited = Stopwatch.StartNew()
        ' Polls for up to 10 seconds until host.log ends with a line feed, meaning the started
        ' process finished its line.
        Do Until waited.ElapsedMilliseconds > 10000 OrElse (IO.File.Exists(AppPath & "host.log") AndAlso IO.File.ReadAllText(AppPath & "host.log").EndsWith(vbLf))
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal("started: url=http://localhost/u version=0", IO.File.ReadAllText(AppPath & "host.log").Trim)
        ' Relaunch ends the tool, so the form is expected to be hidden and is not closed here.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub Relaunch_WithoutHostStaysOpen()
        Dim frm = Open("http://localhost/u" & vbLf & "2.5")
        Click(frm, "cmdReset")
        ' The constructor deleted both host executables, so relaunch has nothing to start.
        Assert.Equal({"Unable to relaunch"}, Click(frm, "cmdRelaunch"))
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Close_ExitsTool()
        Dim frm = Open("http://localhost/u" & vbLf & "2.5")
        Click(frm, "cmdClose")
        Assert.False(frm.Visible)
    End Sub
End Class
