''' <summary>
''' Reads an update-server URL and a version number from scu.dat beside the executable, and lets the
''' user rewrite that file with the same URL and version 0. Load fills URL and SCCurrVer. The reset
''' handler refuses to write when no URL was read, then enables relaunch on success and disables it
''' on failure. Relaunch starts whichever Commander executable it finds and exits this application.
''' </summary>
Public Class frmMain

    Public URL As String
    Public SCCurrVer As Double
    Public SCNewVer As Double
    Public AppPath As String
    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        If String.IsNullOrWhiteSpace(URL) Then
            ' scu.dat could not be read at startup. Do NOT write a default URL,
            ' doing so would point the Commander updater at the wrong server.
            MsgBox("Could not read scu.dat to determine the update server URL. " _
                 & "Reset aborted to avoid pointing the updater at the wrong " _
                 & "server. Restore scu.dat (or reinstall Commander) and try again.", _
                   MsgBoxStyle.Exclamation, "scu.dat unreadable")
            cmdRelaunch.Enabled = False
            Exit Sub
        End If
        SCCurrVer = 0
        Try
            ' Writes the URL, a line feed, then 0, which is the two-line layout that Load splits
            ' and parses.
            IO.File.WriteAllText(AppPath & "scu.dat", URL & vbLf & SCCurrVer)
            Application.DoEvents()

            MsgBox("Successfully reset Commander version.", MsgBoxStyle.Information, "Complete!")
            cmdRelaunch.Enabled = True
        Catch
            MsgBox("Failed to reset Commander version. Close out of Commander if it is running or if it is already closed check your antivirus logs for any alerts.", MsgBoxStyle.Exclamation, "Failed!")
            cmdRelaunch.Enabled = False
        End Try
    End Sub

    Private Sub cmdRelaunch_Click(sender As Object, e As EventArgs) Handles cmdRelaunch.Click
        ' The SELRODEX executable is checked first, so if both executables exist only that one is
        ' started.
        If IO.File.Exists(AppPath & "SELRODEX Commander.exe") Then
            Process.Start(AppPath & "SELRODEX Commander.exe")
            Application.DoEvents()
            Application.Exit()
        ElseIf IO.File.Exists(AppPath & "DraneLio Commander.exe") Then
            Process.Start(AppPath & "DraneLio Commander.exe")
            Application.DoEvents()
            Application.Exit()
        Else
            MsgBox("Unable to relaunch Commander, please launch Commander via your usual method.", MsgBoxStyle.Exclamation, "Unable to relaunch")
        End If

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Application.Exit()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Make sure we always read value in the invariant culture.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Globalization.CultureInfo.InvariantCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        AppPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\"
        ' These defaults remain if scu.dat is missing or unreadable, because the Catch swallows
        ' the error, and an empty URL then blocks reset.
        URL = ""
        SCCurrVer = 0
        Try
            Dim sr As New IO.StreamReader(AppPath & "scu.dat")
            Dim data As String = sr.ReadToEnd
            sr.Dispose()
            ' Splitting on line feed alone still handles CRLF files, because Trim strips the
            ' leftover carriage return. A non-numeric second line throws into the Catch after URL
            ' is already set, so the version stays 0.
            Dim lines() As String = data.Split(New Char() {ControlChars.Lf}, StringSplitOptions.None)
            If lines.Length >= 1 Then URL = lines(0).Trim
            If lines.Length >= 2 Then SCCurrVer = lines(1).Trim
        Catch
            'eat it
        End Try
    End Sub
End Class
