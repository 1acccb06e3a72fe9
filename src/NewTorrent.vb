' Builds a .torrent file from a chosen folder. Picking a folder fills in the torrent name, a
' default output path and a suggested piece size. Go packs the form's values into a TMakeArg and
' starts BackgroundWorker1, whose DoWork builds the torrent with MonoTorrent's TorrentCreator and
' writes it while reporting progress at 10, 30, 80 and 100. On success, RunWorkerCompleted passes
' the output and source paths to Form1.LoadNewMadeTorrent and closes the form. On cancel or error,
' Go is enabled again.
Imports System.IO
Imports MonoTorrent
Imports MonoTorrent.Common

Public Class NewTorrent


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim fbd As New FolderBrowserDialog

        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.source.Text = fbd.SelectedPath
            Me.tname.Text = FileIO.FileSystem.GetDirectoryInfo(Me.source.Text).Name
            ' The default output sits beside the source folder, e.g. C:\data\music gives
            ' C:\data\music.torrent. A drive root has no folder above it, so none is offered.
            Dim parent As DirectoryInfo = FileIO.FileSystem.GetDirectoryInfo(fbd.SelectedPath).Parent
            Me.dest.Text = If(parent Is Nothing, "", parent.FullName + "\" + Me.tname.Text + ".torrent")


            Dim tc As New TorrentCreator
            Dim tfs As New TorrentFileSource(Me.source.Text, Me.ignoreHidden.Checked)
            
            ' The piece size is computed here only so it can be shown; DoWork works it out again
            ' from the same recursive file list when it builds the torrent.
            tc.PieceLength = TorrentCreator.RecommendedPieceSize(Me.get_files_list(Me.source.Text))
            Me.pieceSize.Text = Misc.FormatSizeString(tc.PieceLength)

            tc = Nothing
            tfs = Nothing
        End If


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim fbd As New SaveFileDialog
        fbd.Filter = "Torrent File|*.torrent"

        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.dest.Text = fbd.FileName
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        If Me.source.Text = "" Then
            MsgBox("Select some files first")
        Else
            If Me.tname.Text = "" Then
                MsgBox("Add a name for your torrent")
            Else


                ' DoWork gets every input through this argument object instead of reading the
                ' controls, because it runs off the UI thread. Disabling Go stops a second
                ' RunWorkerAsync while the worker is busy.
                Me.BackgroundWorker1.RunWorkerAsync(New TMakeArg(Me.tname.Text, Me.source.Text, Me.comments.Text, Me.dest.Text, getTracker(), Me.isprivate.Checked, Me.ignoreHidden.Checked))
                Me.Button4.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each non-blank line of the trackers box becomes one announce URL in a single tier. An empty
    ''' box gives an empty tier.
    ''' </summary>
    Public Function getTracker() As RawTrackerTier

        Dim trck As New RawTrackerTier
        For Each line As String In Me.trackers.Lines
            If line = "" Then

            Else
                trck.Add(line)
            End If
        Next
        Return trck
    End Function

    Public Function get_files_list(ByVal p As String) As String()
        Dim files As List(Of String) = New List(Of String)
        ' Returns full paths from every subdirectory. A source path that does not exist makes
        ' GetDirectoryInfo or GetFiles throw.
        For Each file As System.IO.FileInfo In FileIO.FileSystem.GetDirectoryInfo(p).GetFiles("*.*", IO.SearchOption.AllDirectories)
            files.Add(file.FullName)
        Next
        Return files.ToArray
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.BackgroundWorker1.CancelAsync()
        ' A busy worker cannot be started again; RunWorkerCompleted gives Go back once it stops.
        Me.Button4.Enabled = Not Me.BackgroundWorker1.IsBusy
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim tc As New TorrentCreator
        tc.CreatedBy = "BShare Torrent"

        Dim tfs As TorrentFileSource
        Dim stream As FileStream


        ' e.Argument is typed Object, so the Source, Name and other members below are reached by
        ' late binding once this check passes.
        If TypeOf e.Argument Is TMakeArg Then
            tfs = New TorrentFileSource(e.Argument.Source, e.Argument.IgnoreHidden)
            Me.BackgroundWorker1.ReportProgress(10)

            tfs.TorrentName = e.Argument.Name
            tc.Comment = e.Argument.Comments
            tc.StoreMD5 = True
            tc.Private = e.Argument.Privat


            tc.PieceLength = TorrentCreator.RecommendedPieceSize(Me.get_files_list(e.Argument.Source))


            ' All trackers go in as one tier, so clients treat them as alternatives within that
            ' tier.
            tc.Announces.Add(e.Argument.Trackers)
            Me.BackgroundWorker1.ReportProgress(30)

            ' A cancel asked for before this point writes no file.
            If Me.BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Return
            End If

            ' FileMode.Create overwrites any existing file at the destination.
            stream = New FileStream(e.Argument.Destination, FileMode.Create)
            Me.BackgroundWorker1.ReportProgress(80)
            ' Finally closes the file even if Create throws. The exception then reaches
            ' RunWorkerCompleted as e.Error.
            Try
                tc.Create(tfs, stream)
            Finally
                stream.Close()
            End Try
            Me.BackgroundWorker1.ReportProgress(100)
        End If
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' ProgressChanged is raised on the UI thread, so the progress bar can be set directly.
        Me.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' A cancelled or failed run has no torrent to load; the form stays open and Go comes back.
        If e.Cancelled Or e.Error IsNot Nothing Then
            If e.Error IsNot Nothing Then MsgBox("Error mientras se crea el torrent: " & e.Error.Message)
            Me.Button4.Enabled = True
            Return
        End If
        ' Reads the destination and source from the text boxes as they are now, not from the
        ' values that were passed to the worker.
        Form1.LoadNewMadeTorrent(Me.dest.Text, Me.source.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
