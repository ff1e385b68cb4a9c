' Lets the user pick a ready drive, then fills that drive's Temp folder with copies of a file of
' random printable characters and deletes them all when done. On load, the drive list and four
' random 1024-character blocks are built once. Run parses the chosen entry's free bytes into a
' megabyte count, writes one seed file from the blocks and copies it that many times less one. The
' copy loop yields with DoEvents on each pass, so Stop can set the shared StopSw flag that ends
' it.
Imports System.IO

Public Class MainFm

    ''' <summary>
    ''' First character of the chosen combo entry, used to build FPath.
    ''' </summary>
    Private DriveLtr As String = ""

    ''' <summary>
    ''' Free bytes parsed from the combo entry text, not read again from the drive.
    ''' </summary>
    Private FreeBytes As Long = 0
    ''' <summary>
    ''' Four random 1024-character blocks, filled once on load by BuildRandomBlocksRtn and reused by
    ''' every run in the session.
    ''' </summary>
    Private ORec1 As String
    Private ORec2 As String
    Private ORec3 As String
    Private ORec4 As String

    ''' <summary>
    ''' Work folder such as "D:\Temp\"; Run sets it and Quit deletes the TempClean*.rnd files in it.
    ''' </summary>
    Private FPath As String = ""
    ''' <summary>
    ''' Set to 1 by Stop or by a failed seed write, and checked by the copy loop on each pass; Run
    ''' resets it to 0.
    ''' </summary>
    Private StopSw As Integer = 0

    Private Sub MainFm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ProgressBar1.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        StartDateFld.Visible = False
        StopDateFld.Visible = False

        Button2.Visible = False

        GetDrivesAndFreeSpace()

        ' The blocks must exist before Run builds the seed record from them.
        BuildRandomBlocksRtn()

        Me.TopMost = True

    End Sub

    Private Sub GetListOfAllDrivesRtn()
        Dim DvArr() As String
        Dim I As Integer
        Dim DList As String


        DvArr = System.IO.Directory.GetLogicalDrives()

        On Error Resume Next

        ComboBox1.Items.Clear()

        For I = 1 To DvArr.Length

            DList = DvArr(I - 1) & DvArr(I - 1)
            ComboBox1.Items.Add(DList)

        Next I

        ComboBox1.Text = "C:\"

    End Sub

    Private Sub GetDrivesAndFreeSpace()
        Dim dr As DriveInfo
        Dim DArr() As DriveInfo
        Dim DList As String

        DArr = DriveInfo.GetDrives()

        ComboBox1.Items.Clear()

        For Each dr In DArr

            ' Drives that are not ready are skipped, since reading their free space would throw.
            If dr.IsReady = True Then

                ' The entry is the root name, nine spaces, then the free bytes, e.g. "D:\
                ' 5368709120"; Run splits it at the first space.
                DList = dr.Name & "         " & dr.AvailableFreeSpace.ToString

                ' The first ready drive becomes the default selection.
                If ComboBox1.Text = "" Then
                    ComboBox1.Text = DList
                End If

                ComboBox1.Items.Add(DList)

            End If

        Next dr

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Quit Program
        On Error Resume Next

        ' Nothing is running when Run is enabled or the status reads Complete, so the program
        ' closes without asking or deleting.
        If Me.Button3.Enabled = True Or UCase(Trim(Me.FileCntFld.Text)) = "COMPLETE" Then
            GoTo AppClose
        End If

        StopDateFld.Text = Now.ToString
        StopDateFld.Visible = True
        Me.Label4.Visible = True

        System.Windows.Forms.Application.DoEvents()

        If MsgBox("Warning: Are you sure you wish to Exit Program?", MsgBoxStyle.YesNo, "Exit Program?") <> vbYes Then
            Exit Sub
        End If

        ' Removes the fill files so that quitting during a run frees the space they took.
        Kill(FPath & "TempClean" & "*.rnd")

AppClose:

        System.Windows.Forms.Application.Exit()
        End

    End Sub

    Private Sub BuildRandomBlocksRtn()
        Dim I As Integer
        Dim RndNum As Integer

        Randomize()

        ' Each block starts as 1024 spaces so Mid can overwrite it one character at a time.
        ORec1 = Space(1024)
        ORec2 = Space(1024)
        ORec3 = Space(1024)
        ORec4 = Space(1024)

        '------- 1024 ------------------------------------------------------------------
        I = 1
        Do
            RndNum = Int(256 * Rnd())
            ' Rnd gives codes 0 to 255 here. Only codes 32 to 128 are kept and the rest are drawn
            ' again, so the loop runs until all 1024 positions are set.
            If RndNum < 32 Or RndNum > 128 Then
            Else
                Mid(ORec1, I, 1) = Chr(RndNum)
                I = I + 1
                If I > 1024 Then
                    Exit Do
                End If
            End If
        Loop


        I = 1
        Do
            ' A positive argument returns the next number in the sequence, the same as Rnd().
            RndNum = Int(256 * Rnd(111))
            If RndNum < 32 Or RndNum > 128 Then
            Else
                Mid(ORec2, I, 1) = Chr(RndNum)

                I = I + 1
                If I > 1024 Then
                    Exit Do
                End If
            End If
        Loop

        ' Reseeds from the system timer before the next block.
        Randomize()

        I = 1
        Do
            RndNum = Int(256 * Rnd())
            If RndNum < 32 Or RndNum > 128 Then
            Else
                Mid(ORec3, I, 1) = Chr(RndNum)
                I = I + 1
                If I > 1024 Then
                    Exit Do
                End If
            End If
        Loop

        Randomize()

        I = 1
        Do
            RndNum = Int(256 * Rnd())
            If RndNum < 32 Or RndNum > 128 Then
            Else
                Mid(ORec4, I, 1) = Chr(RndNum)
                I = I + 1
                If I > 1024 Then
                    Exit Do
                End If
            End If
        Loop

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim DriveEntry As String = ""
        Dim FSpace As String = ""
        Dim i As Long = 0
        Dim J As Long = 0
        Dim K As Long = 0
        Dim FreeMbs As Long = 0
        Dim FileNum As Long = 0
        Dim FullFileName As String = ""
        Dim CopyFileName As String = ""
        Dim SeedFailed As Boolean = False

        Dim OutRec As New OutRec

        Dim TotalFileCnt As Long = 0
        Dim FileCntUpdtSCtr As Integer = 0


        On Error Resume Next


        DriveEntry = ComboBox1.Text
        ' For "D:\         5368709120", DriveLtr is "D" and the first space is at position 4. The
        ' text from there trims to "5368709120", and Val makes FreeBytes 5368709120.
        DriveLtr = Mid(DriveEntry, 1, 1)
        i = InStr(DriveEntry, " ")
        FSpace = Trim(Mid(DriveEntry, i, Len(DriveEntry) - i + 1))
        FreeBytes = Val(FSpace)


        ' Locking the drive list and Run keeps the selection fixed while files are written.
        Me.ComboBox1.Enabled = False
        Me.Button3.Enabled = False

        StartDateFld.Text = Now.ToString
        StartDateFld.Visible = True
        Me.Label3.Visible = True

        Button2.Visible = True

        ' Repaints so the start time and the Stop button show before the long work begins.
        System.Windows.Forms.Application.DoEvents()


        FPath = DriveLtr & ":" & "\" & "Temp" & "\"

        If My.Computer.FileSystem.DirectoryExists(FPath) = False Then
            MkDir(FPath)
        End If

        'FreeBytes / 1024 Bytes = Mbs / 1024 = Gbs
        FreeMbs = Fix(FreeBytes / 1048576)

        ' Starts at the megabyte count and drops by one per copy, giving the remaining count
        ' shown; 5368709120 bytes gives 5120.
        TotalFileCnt = FreeMbs

        Me.FileCntFld.Text = Trim(Str(FreeMbs))
        ' FileNum reaches at most FreeMbs, so the value stays inside this maximum.
        Me.ProgressBar1.Maximum = FreeMbs + 1
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Visible = True

        FileCntUpdtSCtr = 0
        StopSw = 0


        ' The seed is TempClean1.rnd; the copies take numbers 2 upward.
        FullFileName = FPath & "TempClean" & "1" & ".rnd"

        ' Closing file number 1 first frees that number if an earlier open left it in use.
        FileClose(1)
        ' Random mode with record length 8192 fits one OutRec, so record K lands at byte offset (K
        ' - 1) * 8192.
        FileOpen(1, FullFileName, OpenMode.Random, OpenAccess.Default, OpenShare.Shared, 8192)

        ' 256 records of 8192 bytes make a seed of 2,097,152 bytes.
        For K = 1 To 256

            ' The blocks go in the order 1, 2, 3, 4, 2, 1, 4, 3, the same in every record.
            OutRec.Data1 = ORec1
            OutRec.Data2 = ORec2
            OutRec.Data3 = ORec3
            OutRec.Data4 = ORec4
            OutRec.Data5 = ORec2
            OutRec.Data6 = ORec1
            OutRec.Data7 = ORec4
            OutRec.Data8 = ORec3

            FilePut(1, OutRec, K)
        Next K

        FileClose(1)

        ' A seed file that could not be written leaves nothing to copy, so the loop ends at once
        ' and the run reports that it failed.
        If Err.Number <> 0 Then
            SeedFailed = True
            StopSw = 1
        End If

        FileNum = 1

        ' FileNum starts at 1, so the loop makes copies 2 through FreeMbs; for 5120, that is 5119
        ' copies.
        For J = 1 To FreeMbs - 1

            ' Lets a pending Stop click run, which may set StopSw before the check below.
            System.Windows.Forms.Application.DoEvents()


            If StopSw = 1 Then
                ' With J at FreeMbs, Next steps past the limit and the loop ends.
                J = FreeMbs
            Else

                FileNum = FileNum + 1

                TotalFileCnt = TotalFileCnt - 1
                FileCntUpdtSCtr = FileCntUpdtSCtr + 1

                ' The displayed count is refreshed only on every fifth copy.
                If FileCntUpdtSCtr >= 5 Then
                    Me.FileCntFld.Text = Trim(Str(TotalFileCnt))
                    FileCntUpdtSCtr = 0
                End If

                ' The bar's value only ever rises.
                If Me.ProgressBar1.Value < FileNum Then
                    Me.ProgressBar1.Value = FileNum
                End If

                CopyFileName = FPath & "TempClean" & Trim(Str(FileNum)) & ".rnd"
                FileCopy(FullFileName, CopyFileName)

            End If


        Next

        ' All fill files, the seed included, are deleted whether the loop finished or was stopped.
        Kill(FPath & "TempClean" & "*.rnd")

        StopDateFld.Text = Now.ToString
        StopDateFld.Visible = True
        Me.Label4.Visible = True
        Me.Button2.Visible = False
        If SeedFailed Then
            ' Nothing was written, so Run stays open for another try.
            Me.FileCntFld.Text = "Failed"
            Me.Button3.Enabled = True
        Else
            Me.FileCntFld.Text = "Complete"
        End If
        Me.ComboBox1.Enabled = True

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next

        If Me.Button3.Enabled = True Or UCase(Trim(Me.FileCntFld.Text)) = "COMPLETE" Then  'Program not yet running so can not really stop it
            Me.Button2.Visible = False
            Exit Sub
        End If

        ' The stop time is stamped before asking and stays even if the user answers No.
        StopDateFld.Text = Now.ToString
        StopDateFld.Visible = True
        Me.Label4.Visible = True


        System.Windows.Forms.Application.DoEvents()

        If MsgBox("Warning: Are you sure you wish to STOP Processing?", MsgBoxStyle.YesNo, "Stop Processing?") <> vbYes Then
            Exit Sub
        End If

        ' The copy loop sees this on its next pass, ends, then deletes the files.
        StopSw = 1

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Any new selection re-enables Run and hides Stop, since nothing is running.
        Me.Button3.Enabled = True
        Button2.Visible = False

    End Sub

    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        Me.Button3.Enabled = True
        Button2.Visible = False
    End Sub
End Class
