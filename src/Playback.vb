' A dialog form for choosing a recorded log file and its playback settings: the time range, rate,
' interval, inter-message gap, and whether playback goes to hardware or to the display. The
' constructor finds or adds the LogFile object, and every handler then works on that same object.
' Each change to the log file name reopens the LogFile to show its details and derive the matching
' event file name. Loading that event file fills a list, and picking an entry in the list sets the
' start time and shows the captured image. OK writes the range and rates back to the LogFile,
' saves the options to the settings object and updates the recent-files list.
Option Strict Off
Option Explicit On 

Imports Zeus_Hardware.LOGFILE

Imports System.IO
Imports System.Windows.Forms.Application

Public Class Playback
    Inherits System.Windows.Forms.Form
    Private _HW As Zeus_Hardware.HW
    Private _Reg As Zeus
    Private _LogFileName As String
    ''' <summary>
    ''' The one LogFile that every handler closes, reopens and updates.
    ''' </summary>
    Private _LogFile As Zeus_Hardware.LOGFILE.LogFile
    ''' <summary>
    ''' One parsed line of an event file. The time is text in hours:minutes:seconds form, and the
    ''' image path is optional. ToString provides the text the events list box shows.
    ''' </summary>
    Private Class EventItem
        Private _Time As String
        Private _Event As String
        Private _Description As String
        Private _Image As String

        Public ReadOnly Property Image() As String
            Get
                Return _Image
            End Get
        End Property

        Public Sub New(ByVal Time As String, ByVal [Event] As String, ByVal Description As String, Optional ByVal Image As String = "")
            _Time = Time
            _Event = [Event]
            _Description = Description
            _Image = Image
        End Sub

        ''' <summary>
        ''' _Time must have at least three colon-separated parts. Val returns 0 for parts that are
        ''' not numeric. For example, "01:02:03.5" gives 3600 + 120 + 3.5 = 3723.5, which rounds to
        ''' 3724 when converted to the Long result.
        ''' </summary>
        Public Function GetTimeInSeconds() As Long
            Dim Elements() As String
            Dim TimeInSeconds As Double
            Elements = _Time.Split(":")
            TimeInSeconds = Val(Elements(0)) * 3600 + Val(Elements(1)) * 60 + Val(Elements(2))
            Return TimeInSeconds
        End Function

        Public Overrides Function ToString() As String
            Return _Time & vbTab & _Description & " (" & _Event & ")"
        End Function
    End Class

    ''' <summary>
    ''' The form reuses a LogFile already in the hardware's collection when one has the same
    ''' FileName, so two dialogs for one file share one object. Otherwise it adds a new LogFile for
    ''' that name.
    ''' </summary>
    Public Sub New(ByRef Hardware As Zeus_Hardware.HW, ByRef Reg As Zeus, Optional ByVal LogFileName As String = "")
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _HW = Hardware
        _Reg = Reg

        'Is the log file already loaded?
        For Each FoundLogFile As Zeus_Hardware.LOGFILE.LogFile In _HW.LogFiles
            If FoundLogFile.FileName = LogFileName Then
                _LogFile = FoundLogFile
                Exit For
            End If
        Next

        If _LogFile Is Nothing Then
            _LogFile = _HW.LogFiles.Add(LogFileName)
        End If
    End Sub

    Public ReadOnly Property LogFile() As Zeus_Hardware.LOGFILE.LogFile
        Get
            Return _LogFile
        End Get
    End Property

    Private Sub Playback_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _Reg.PB_Hardware = True Then optHardwarePlayback.Checked = True
        txtIntermessageGap.Text = CStr(_Reg.PB_IntermessageGap)
        chkStartImmediate.Checked = _Reg.PB_StartImmediate

        If Not _LogFile Is Nothing Then
            ' EndTime 0 means play the whole file. Otherwise the stored times are in milliseconds
            ' and are shown as seconds: StartTime 5000 with EndTime 20000 shows as start 5 and
            ' duration 15.
            If _LogFile.EndTime = 0 Then
                chkPlaybackAll.Checked = True
            Else
                chkPlaybackAll.Checked = False
                txtStart.Text = CStr(_LogFile.StartTime / 1000)
                txtDuration.Text = CStr((_LogFile.EndTime - _LogFile.StartTime) / 1000)
            End If

            cboPlaybackRate.Text = CStr(_LogFile.PB_Rate)
            cboPlaybackInterval.Text = CStr(_LogFile.PB_Interval)
        Else
            _LogFile = _HW.LogFiles.Add(_LogFileName)
        End If

        cboLogFile.Text = _LogFile.FileName
        RefreshMRULogFiles()
    End Sub

    ''' <summary>
    ''' Keeps the recent-files list as a "|"-separated string. A name not found by substring search
    ''' is put at the front, and only the first four entries are kept, with empty ones dropped. For
    ''' example, "a|b|c|d" plus "e" becomes "e|a|b|c|d" and is then cut to "e|a|b|c".
    ''' </summary>
    Private Sub UpdateMRULogFiles(ByVal FileName As String)
        If InStr(_Reg.MRULogFiles, FileName) = 0 Then _Reg.MRULogFiles = FileName & "|" & _Reg.MRULogFiles

        Dim Entries() As String = _Reg.MRULogFiles.Split("|")
        _Reg.MRULogFiles = ""
        For i As Integer = 0 To Entries.Length - 1
            If i = 4 Then Exit For
            If Entries(i) <> "" Then
                _Reg.MRULogFiles = _Reg.MRULogFiles & Entries(i) & "|"
            End If
        Next
        ' Removes the trailing "|" left by the loop.
        _Reg.MRULogFiles = Mid(_Reg.MRULogFiles, 1, _Reg.MRULogFiles.Length - 1)
        RefreshMRULogFiles()
    End Sub

    Private Sub RefreshMRULogFiles()
        cboLogFile.Items.Clear()
        ' An empty list string splits into one empty entry, so the combo box then holds a single
        ' blank item.
        Dim Entries() As String = _Reg.MRULogFiles.Split("|")
        For i As Integer = 0 To Entries.Length - 1
            cboLogFile.Items.Add(Entries(i))
        Next
    End Sub

    ''' <summary>
    ''' This fires on every change to the text, including each typed character and the dialog's
    ''' selection. Each firing reopens the log file.
    ''' </summary>
    Private Sub cboLogFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLogFile.TextChanged
        CheckLogFile()
    End Sub

    ''' <summary>
    ''' The log file is closed before it is renamed and reopened, so the details panel and the OK
    ''' button reflect only the name now typed. OK stays disabled while the file is not ready.
    ''' </summary>
    Private Sub CheckLogFile()
        _LogFile.Close()

        _LogFile.FileName = cboLogFile.Text
        _LogFile.Open()

        If _LogFile.Status = LOG_STATUS.LOG_STATUS_READY Then
            pnlLogFileInfo.Visible = True
            btnOK.Enabled = True
            ' The name after the last "\" or "/"; with neither, InStrRev returns 0 and the whole name is shown.
            lblName.Text = Mid(_LogFile.FileName, InStrRev(_LogFile.FileName.Replace("/", "\"), "\") + 1)
            lblCreated.Text = CStr(_LogFile.Created)
            lblFileSize.Text = FormatSize(_LogFile.Size)
            If _LogFile.Length = 0 Then
                lblDuration.Text = "0 (incorrectly terminated log file)"
            Else
                lblDuration.Text = Zeus_Hardware.Helper.ConvertMilliseconds(CType(_LogFile.Length, Long))
            End If
            lblDeviceID.Text = CStr(_LogFile.DeviceID)
            ' Replace changes every ".log" in the path, not just the extension. Setting this text
            ' loads the event file through txtEventFile_TextChanged.
            txtEventFile.Text = _LogFile.FileName.Replace(".log", ".evt")
        Else
            pnlLogFileInfo.Visible = False
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFile.Click
        Dim dlg As New OpenFileDialog

        With dlg
            .Title = "Select Log File for Playback..."
            .Filter = "Log|*.log"
            .DefaultExt = "log"
            .InitialDirectory = _Reg.LogPath

            If .ShowDialog(Me) = DialogResult.OK Then
                ' Setting the text runs CheckLogFile through the TextChanged handler. Playback is
                ' then reset to cover the whole of the new file.
                cboLogFile.Text = .FileName
                chkPlaybackAll.Checked = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hardware playback and display playback are mutually exclusive, so only the group of settings
    ''' that applies is enabled.
    ''' </summary>
    Private Sub optHardwarePlayback_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHardwarePlayback.CheckedChanged
        If optHardwarePlayback.Checked Then
            grpDisplay.Enabled = False
            grpHardware.Enabled = True
        Else
            grpDisplay.Enabled = True
            grpHardware.Enabled = False
        End If
    End Sub

    Private Sub chkPlaybackAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlaybackAll.CheckedChanged
        txtStart.Enabled = Not chkPlaybackAll.Checked
        txtDuration.Enabled = Not chkPlaybackAll.Checked
        If Not chkPlaybackAll.Checked Then
            txtStart.Focus()
            txtStart.SelectAll()
        End If
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPlaybackRate.KeyPress, cboPlaybackInterval.KeyPress, txtStart.KeyPress, txtDuration.KeyPress, txtIntermessageGap.KeyPress
        ' Setting Handled to True stops the character from reaching the control, so a keystroke is
        ' dropped whenever LimitEntry returns True.
        e.Handled = LimitEntry(sender.text, e.KeyChar, True, True)
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStart.Leave, txtDuration.Leave
        ' Ensures CDbl in btnOK_Click gets a number instead of an empty string or a lone decimal
        ' point.
        If sender.Text = "" Or sender.Text = "." Then sender.Text = "0"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both times at 0 is how "play everything" is stored, matching the check in Playback_Load.
        If chkPlaybackAll.Checked Then
            _LogFile.StartTime = 0
            _LogFile.EndTime = 0
        Else
            ' Seconds are converted to milliseconds: a start of 5 and a duration of 15 give
            ' StartTime 5000 and EndTime 20000.
            _LogFile.StartTime = CDbl(txtStart.Text) * 1000
            _LogFile.EndTime = (CDbl(txtStart.Text) * 1000) + (CDbl(txtDuration.Text) * 1000)
        End If

        _LogFile.PB_Rate = CInt(cboPlaybackRate.Text)
        _LogFile.PB_Interval = CInt(cboPlaybackInterval.Text)

        ' Marks the log file as the one to play back.
        _LogFile.Active = True

        _Reg.PB_Hardware = optHardwarePlayback.Checked
        _Reg.PB_IntermessageGap = CInt(txtIntermessageGap.Text)
        _Reg.PB_StartImmediate = chkStartImmediate.Checked

        ' Records the file in the recent list only when the dialog is confirmed.
        UpdateMRULogFiles(cboLogFile.Text)

        Me.Close()
    End Sub

    ''' <summary>
    ''' The gap, rate and interval fields are each checked through NotWithinRange with their own
    ''' limits. e.Cancel is never set here, so focus can still leave the field after the check.
    ''' </summary>
    Private Sub txtIntermessageGap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIntermessageGap.Validating
        NotWithinRange(sender, "Intermessage Gap", 4, 67, 10)
    End Sub

    Private Sub cboPlaybackRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboPlaybackRate.Validating
        NotWithinRange(sender, "Playback Rate", 10, 60000, 1000)
    End Sub

    Private Sub cboPlaybackInterval_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboPlaybackInterval.Validating
        NotWithinRange(sender, "Playback Interval", 10, 60000, 1000)
    End Sub

    Private Sub btnEventFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEventFileBrowse.Click
        Dim dlg As New OpenFileDialog

        With dlg
            .Title = "Select Event File..."
            .Filter = "Event|*.evt"
            .DefaultExt = "evt"
            .InitialDirectory = _Reg.LogPath

            If .ShowDialog(Me) = DialogResult.OK Then
                txtEventFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub txtEventFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEventFile.TextChanged
        LoadEventFile(txtEventFile.Text)
    End Sub

    ''' <summary>
    ''' The list is cleared and the picture hidden before reading, so a missing or unreadable file
    ''' leaves an empty list. Any exception is swallowed, and only the lines read before it stay
    ''' listed.
    ''' </summary>
    Private Sub LoadEventFile(ByVal FileName As String)
        Dim File As FileStream
        Dim Line() As String
        Dim Reader As StreamReader

        lstEvents.Items.Clear()
        picCapture.Visible = False

        Try
            File = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            Reader = New StreamReader(File)

            If Not Reader Is Nothing Then
                'Consume time-stamp and headers
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()

                While Reader.Peek >= 0
                    Line = Reader.ReadLine.Split(",")
                    ' Only lines with 3 or 4 comma-separated fields are kept. A description that
                    ' contains a comma changes the count, so that line is dropped.
                    Select Case Line.Length
                        Case 3
                            lstEvents.Items.Add(New EventItem(Line(0), Line(1), Line(2)))
                        Case 4
                            lstEvents.Items.Add(New EventItem(Line(0), Line(1), Line(2), Line(3)))
                    End Select
                End While

                If lstEvents.Items.Count > 0 Then
                    ' Selecting the first entry fires lstEvents_SelectedIndexChanged, which fills
                    ' txtStart from that event.
                    lstEvents.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception

        Finally
            If Not Reader Is Nothing Then Reader.Close()
            If Not File Is Nothing Then File.Close()
        End Try
    End Sub

    Private Sub lstEvents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEvents.SelectedIndexChanged
        Dim [Event] As EventItem

        [Event] = lstEvents.SelectedItem
        picCapture.Visible = False

        If Not [Event] Is Nothing Then
            If [Event].Image <> "" Then
                Try
                    Dim UnloadedImage As Image

                    ' The new image is loaded before the old one is disposed. If loading fails,
                    ' the previous image is kept and stays hidden.
                    UnloadedImage = System.Drawing.Image.FromFile([Event].Image)
                    If Not picCapture.Image Is Nothing Then picCapture.Image.Dispose()
                    picCapture.Image = UnloadedImage
                    ToolTip.SetToolTip(picCapture, [Event].Image)
                    ' Tag keeps the path for picCapture_Click to open.
                    picCapture.Tag = [Event].Image
                    picCapture.Visible = True
                Catch ex As Exception

                End Try
            End If
            ' Picking an event sets the playback start to that event's time in seconds, even while
            ' the start field is disabled by "playback all".
            txtStart.Text = CStr([Event].GetTimeInSeconds)
        End If
    End Sub

    ''' <summary>
    ''' Opens the image path through the shell's file association. Disposing the Process object
    ''' releases only the handle and leaves any launched viewer running.
    ''' </summary>
    Private Sub picCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCapture.Click
        Dim Process1 As New Diagnostics.Process

        Process1.StartInfo.FileName = CStr(picCapture.Tag)
        Process1.StartInfo.UseShellExecute = True
        Process1.StartInfo.WindowStyle = Diagnostics.ProcessWindowStyle.Normal
        Try
            Process1.Start()
        Catch
            MsgBox("Error opening image file. Cannot find associated JPG viewer...", MsgBoxStyle.Critical, "Error Opening Image File")
        Finally
            Process1.Dispose()
        End Try
    End Sub
End Class
