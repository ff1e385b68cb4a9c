' Drives the real MainFm through its controls. Each run is given a drive entry of a few MB, so it
' writes only a few wipe files; under Mono the drive "/" puts them in /:/Temp/.
Public Class MainFmTests
    Implements IDisposable

    Private Const Mb As Long = 1048576
    Private ReadOnly Fm As New MainFm
    Private ReadOnly WipeFolder As String

    Public Sub New()
        Fm.Show()
        WipeFolder = Fm.Controls("ComboBox1").Text.Substring(0, 1) & ":/Temp/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fm.Close()
    End Sub

    Private Function Ctl(name As String) As Control
        Return Fm.Controls(name)
    End Function

    Private Function WipeFiles() As String()
        Return Directory.GetFiles(WipeFolder, "TempClean*.rnd")
    End Function

    ' Sets the drive entry to the given free size and clicks Run.
    Private Sub RunOn(megabytes As Long)
        Ctl("ComboBox1").Text = WipeFolder.Substring(0, 1) & "         " & (megabytes * Mb)
        CType(Ctl("Button3"), Button).PerformClick()
    End Sub

    ' Runs with a timer that clicks Stop once the run has written its first file and another that
    ' answers the question with the given button (a timer does not tick again while its own tick
    ' waits on the question); tells whether the question was asked.
    Private Function StopDuringRun(megabytes As Long, answer As String) As Boolean
        Dim asked As Boolean = False
        Dim stopper As New Timer With {.Interval = 1}
        Dim answerer As New Timer With {.Interval = 1}
        AddHandler stopper.Tick,
            Sub()
                If WipeFiles().Any() Then
                    stopper.Stop()
                    answerer.Start()
                    CType(Ctl("Button2"), Button).PerformClick()
                End If
            End Sub
        AddHandler answerer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    For Each b As Control In dialog.Controls
                        If dialog IsNot Fm AndAlso b.Text.Replace("&", "") = answer Then
                            answerer.Stop()
                            asked = True
                            CType(b, Button).PerformClick()
                            Return
                        End If
                    Next
                Next
            End Sub
        ' A tick that finds no wipe folder would end in an error, so the folder is there first.
        Directory.CreateDirectory(WipeFolder)
        stopper.Start()
        RunOn(megabytes)
        stopper.Stop()
        Return asked
    End Function

    <Fact>
    Public Sub StartListsEachReadyDriveAsNameSpacesFreeBytesAndChoosesTheFirst()
        Dim ready = DriveInfo.GetDrives().Where(Function(d) d.IsReady).Select(Function(d) d.Name)
        Dim items = CType(Ctl("ComboBox1"), ComboBox).Items.Cast(Of String)()

        Assert.Equal(ready, items.Select(Function(i) Regex.Match(i, "^(\S+) {9}\d+$").Groups(1).Value))
        Assert.Equal(items(0), Ctl("ComboBox1").Text)
        Assert.True(Ctl("Button3").Visible)
        Assert.False(Ctl("Button2").Visible)
    End Sub

    <Fact>
    Public Sub RunWritesOneWipeFilePerFreeMegabyteThenDeletesThemAll()
        ' A file named Temp keeps the folder from being made, so nothing is written and the run
        ' says it failed.
        If Directory.Exists(WipeFolder) Then Directory.Delete(WipeFolder)
        File.WriteAllText(WipeFolder.TrimEnd("/"c), "")
        RunOn(1)
        File.Delete(WipeFolder.TrimEnd("/"c))
        Assert.Equal("Failed", Ctl("FileCntFld").Text)
        Assert.True(Ctl("Button3").Enabled)

        ' The first run finds no Temp folder and creates it.
        RunOn(1)
        Assert.True(Directory.Exists(WipeFolder))

        Dim written As New Concurrent.ConcurrentBag(Of String)
        Dim seed As Byte() = Nothing
        Dim sampler As New Timer With {.Interval = 1}
        AddHandler sampler.Tick, Sub() If seed Is Nothing AndAlso WipeFiles().Any() Then seed = File.ReadAllBytes(WipeFolder & "TempClean1.rnd")
        Using watcher As New FileSystemWatcher(WipeFolder, "TempClean*.rnd") With {.EnableRaisingEvents = True}
            AddHandler watcher.Created, Sub(s, e) written.Add(e.Name)
            sampler.Start()
            CType(Ctl("ComboBox1"), ComboBox).SelectedIndex = 0
            RunOn(3)
            sampler.Stop()
            Threading.Thread.Sleep(500)
        End Using

        ' 256 records of 8192 bytes, each of the printable codes 32 to 128.
        Assert.Equal(2097152, seed.Length)
        Assert.All(seed, Sub(b) Assert.InRange(b, 32, 128))
        Assert.Equal({"TempClean1.rnd", "TempClean2.rnd", "TempClean3.rnd"}, written.Distinct().OrderBy(Function(n) n))
        Assert.Empty(WipeFiles())
        Assert.Equal("Complete", Ctl("FileCntFld").Text)
        Assert.Equal(3, CType(Ctl("ProgressBar1"), ProgressBar).Value)
        Assert.True(Ctl("ComboBox1").Enabled)
        Assert.True(Ctl("StopDateFld").Visible)
    End Sub

    <Fact>
    Public Sub StopAnsweredYesEndsTheRunEarlyAndTheFilesAreStillDeleted()
        ' With no run active Stop only hides itself, asking nothing.
        Ctl("Button2").Visible = True
        CType(Ctl("Button2"), Button).PerformClick()
        Assert.False(Ctl("Button2").Visible)

        Assert.True(StopDuringRun(20, "Yes"))
        Assert.Empty(WipeFiles())
        Assert.True(CType(Ctl("ProgressBar1"), ProgressBar).Value < 20)
        Assert.Equal("Complete", Ctl("FileCntFld").Text)
        Assert.False(Ctl("Button2").Visible)
    End Sub

    <Fact>
    Public Sub StopAnsweredNoLetsTheRunGoOn()
        Assert.True(StopDuringRun(4, "No"))
        Assert.Equal(4, CType(Ctl("ProgressBar1"), ProgressBar).Value)
        Assert.Empty(WipeFiles())
    End Sub

    <Fact>
    Public Sub ChoosingADriveAfterARunEnablesRunAgain()
        RunOn(1)
        Assert.False(Ctl("Button3").Enabled)

        CType(Ctl("ComboBox1"), ComboBox).SelectedIndex = 0
        Assert.True(Ctl("Button3").Enabled)
        Assert.False(Ctl("Button2").Visible)
    End Sub
End Class

' Exit ends the process, so these run the built program as a process of its own on the same
' display and use it through xdotool.
Public Class ExitTests

    Private Shared Sub Xdotool(ParamArray steps As String())
        For Each s In steps
            Process.Start("timeout", "20 xdotool search --sync --onlyvisible --name ^CleanHD$ windowfocus --sync " & s).WaitForExit()
        Next
    End Sub

    ' Starts the program, takes the given steps in its window and tells whether it then ends.
    Private Shared Function EndsAfter(ParamArray steps As String()) As Boolean
        Using program = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CleanHD.exe") & """")
            Try
                Xdotool(steps)
                Return program.WaitForExit(10000)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Function

    <Fact>
    Public Sub ExitWithNoRunActiveClosesAtOnce()
        ' Exit has the first tab stop, so it holds the focus at start.
        Assert.True(EndsAfter("key space"))
    End Sub

    <Fact>
    Public Sub ExitAfterAFinishedRunClosesWithoutAsking()
        ' Tab reaches the drive entry, which is emptied before a 3 MB entry is typed, then Run;
        ' after the run Run is disabled and Tab reaches Exit.
        Assert.True(EndsAfter("key Tab End", "key --repeat 40 BackSpace", "type '/         3145728'", "key Tab space sleep 3 key Tab space"))
    End Sub
End Class
