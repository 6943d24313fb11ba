' Provides a form for converting a recorded bus log file to XML, browsing the events recorded with
' it, and running an XSL transform over the result. Picking a log file in the combo box closes and
' reopens the one LogFile object, fills the info panel, and rebuilds the hardware object's channel
' lists to match the log. Those lists feed the filter dialogs. OK then builds a flag sum from the
' check boxes and hands the hardware, log file, output name and sample rate to the Processing
' dialog. Changing the event file name reloads the event list, and selecting an event loads its
' capture image and copies its time into the start box. Settings and the recent-file lists persist
' through the Zeus object passed in.
Imports System.IO
Imports Zeus_Hardware.LOGFILE
Imports Zeus_Hardware

Partial Public Class LogAnalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One line of an event file: a time stamp, event name, description and an optional image path,
    ''' kept as strings exactly as read.
    ''' </summary>
    Private Class EventItem
        ''' <summary>
        ''' Time is expected as "h:m:s", since GetTimeInSeconds indexes three colon-separated parts.
        ''' </summary>
        Private _Time As String
        Private _Event As String
        Private _Description As String
        Private _Image As String

        Public ReadOnly Property Image() As String
            Get
                Return (_Image)
            End Get
        End Property

        ''' <summary>
        ''' An empty Image means the event has no capture, and lstEvents_SelectedIndexChanged then
        ''' shows no picture.
        ''' </summary>
        Public Sub New(ByVal Time As String, ByVal [Event] As String, ByVal Description As String, Optional ByVal Image As String = "")
            _Time = Time
            _Event = [Event]
            _Description = Description
            _Image = Image
        End Sub

        ''' <summary>
        ''' Val reads each part leniently, so "01:02:03" gives 1*3600 + 2*60 + 3 = 3723. A time with
        ''' fewer than two colons makes tArr(1) or tArr(2) out of range and throws.
        ''' </summary>
        Public Function GetTimeInSeconds() As Long
            Dim tArr() As String = _Time.Split(":"c)

            Return CLng(Val(tArr(0)) * 3600 + Val(tArr(1)) * 60 + Val(tArr(2)))
        End Function

        ''' <summary>
        ''' The list box shows items through ToString, so "00:01:30,Trigger,Door open" appears as
        ''' "00:01:30&lt;tab&gt;Door open (Trigger)".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return (_Time & vbTab & _Description & " (" & _Event & ")")
        End Function
    End Class

    ''' <summary>
    ''' Shared hardware model. It owns the log file collection, the per-bus channel lists and the
    ''' package definition that Processing and Filter receive.
    ''' </summary>
    Private _HW As New Zeus_Hardware.HW
    Private _Reg As Zeus
    Private _PackageFileName As String      'Name of package definition file used for any conversion

    ''' <summary>
    ''' Created once in the constructor and reused. Each newly chosen file name is closed, renamed
    ''' and reopened on this same object.
    ''' </summary>
    Private _LogFile As Zeus_Hardware.LOGFILE.LogFile

    ''' <summary>
    ''' Reg supplies the paths, recent-file lists and sample settings that this form reads and
    ''' writes back.
    ''' </summary>
    Public Sub New(ByRef Reg As Zeus, Optional ByVal LogFileName As String = "", Optional ByVal PackageFileName As String = "")
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _Reg = Reg
        _PackageFileName = PackageFileName
        _LogFile = _HW.LogFiles.Add(LogFileName)

    End Sub

    ''' <summary>
    ''' Setting cboLogFile.Text raises cboLogFile_TextChanged, which opens the log and fills the
    ''' info panel before the recent lists are loaded.
    ''' </summary>
    Private Sub LogAnalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboLogFile.Text = _LogFile.FileName
        RefreshMRULogFiles()
        RefreshMRUPackageFiles()

        ' A package name given to the constructor turns package definitions on and preselects that
        ' file.
        If _PackageFileName = "" Then
            chkUsePackageDef.Checked = False
        Else
            chkUsePackageDef.Checked = True
            cboPackageFile.Text = _PackageFileName
        End If

        ' Restores the last conversion mode and sample rate that btnOK_Click saved to Reg.
        optCVTypeSampled.Checked = _Reg.CV_Sample
        txtSampleRate.Text = CStr(_Reg.CV_SampleRate)

    End Sub

    Private Sub btnFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFile.Click
        Dim openLogFile As New OpenFileDialog

        With openLogFile
            .Title = "Select Log File for Processing..."
            .Filter = "Log|*.log"
            .DefaultExt = "log"
            .InitialDirectory = _Reg.LogPath

            If .ShowDialog(Me) = DialogResult.OK Then
                cboLogFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputFile.Click
        Dim saveLogFile As New SaveFileDialog

        With saveLogFile
            .Title = "Enter Output File:"
            .Filter = "XML File|*.xml"
            .DefaultExt = "xml"

            If .ShowDialog(Me) = DialogResult.OK Then
                txtOutputFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Converts the log through the Processing dialog, then stores the chosen mode and rate and
    ''' records the log file in the recent list.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim darFlags As Integer
        Dim newForm As Processing

        Cursor.Current = Cursors.WaitCursor

        ' Times are entered in seconds and stored multiplied by 1000. For example, a start of 10.5
        ' and a duration of 2 give StartTime 10500 and EndTime 12500. Analyse All sets both to 0.
        If chkAnalyseAll.Checked Then
            _LogFile.StartTime = 0
            _LogFile.EndTime = 0
        Else
            _LogFile.StartTime = CLng(CDbl(txtStart.Text) * 1000)
            _LogFile.EndTime = CLng(CDbl(txtStart.Text) * 1000 + CDbl(txtDuration.Text) * 1000)
        End If

        'Open selected package definition
        If chkUsePackageDef.Checked And cboPackageFile.Text <> _HW.Package.FileName Then
            ' The package is reopened only when its name differs from the one loaded.
            ' cboLogFile_TextChanged clears that name, so choosing a new log always forces a
            ' reload here. A nonzero return aborts before Processing runs.
            If _HW.Package.Open(cboPackageFile.Text, True) <> 0 Then
                Cursor.Current = Cursors.Default
                MsgBox("The package file you have specified is invalid or does not exist, please select a valid package file or exclude package definitions and try again...", MsgBoxStyle.Exclamation, "Error Loading Package File")
                Exit Sub
            End If
        End If
        Cursor.Current = Cursors.Default

        ' darFlags is a bit sum, one bit per check box. For example, message count plus package
        ' definitions gives 8 + 1 = 9. In sampled mode the channel number, message number and
        ' incomplete boxes are ignored.
        If optCVTypeAll.Checked Then
            If chkChannelNo.Checked Then darFlags = darFlags + 4
            If chkMsgCount.Checked Then darFlags = darFlags + 8
            If chkMsgNo.Checked Then darFlags = darFlags + 2
            If chkUsePackageDef.Checked Then darFlags = darFlags + 1
            If chkModeCodes.Checked Then darFlags = darFlags + 16
            If chkIncomplete.Checked Then darFlags = darFlags + 32

            newForm = New Processing(_HW, _LogFile, txtOutputFile.Text, CV_TYPE.CV_TYPE_ALL, darFlags, 0)
            newForm.ShowDialog(Me)
        Else
            If chkMsgCount.Checked Then darFlags = darFlags + 8
            If chkUsePackageDef.Checked Then darFlags = darFlags + 1
            If chkModeCodes.Checked Then darFlags = darFlags + 16

            ' The sample rate is entered in seconds and passed multiplied by 1000, so 0.5 becomes
            ' 500.
            newForm = New Processing(_HW, _LogFile, txtOutputFile.Text, CV_TYPE.CV_TYPE_SAMPLED, darFlags, CInt(CDbl(txtSampleRate.Text) * 1000))
            newForm.ShowDialog(Me)
        End If

        ' Fills the transform's XML input with the file just produced, unless one is already
        ' chosen. This also raises txtXMLFile_TextChanged, which can default the transform output
        ' name.
        If txtXMLFile.Text = "" Then txtXMLFile.Text = txtOutputFile.Text

        _Reg.CV_Sample = optCVTypeSampled.Checked
        _Reg.CV_SampleRate = CDbl(txtSampleRate.Text)

        Call UpdateMRULogFiles(_LogFile.FileName)
    End Sub

    ''' <summary>
    ''' The start and duration boxes are only meaningful when a time window is used. Unchecking
    ''' Analyse All moves the cursor there ready to type.
    ''' </summary>
    Private Sub chkAnalyseAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnalyseAll.CheckedChanged
        txtStart.Enabled = Not chkAnalyseAll.Checked
        txtDuration.Enabled = Not chkAnalyseAll.Checked

        If Not chkAnalyseAll.Checked Then
            txtStart.Focus()
            txtStart.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' LimitEntry is shared by all three numeric boxes. A True result marks the key as handled, so
    ''' the character is dropped.
    ''' </summary>
    Private Sub txtStartDuration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSampleRate.KeyPress, txtStart.KeyPress, txtDuration.KeyPress
        e.Handled = LimitEntry(sender.text, e.KeyChar, False, True)
    End Sub

    Private Sub txtStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStart.Leave
        ' An empty box or a lone "." would fail CDbl in btnOK_Click, so it is replaced with a
        ' number on leaving the box.
        If txtStart.Text = "" Or txtStart.Text = "." Then txtStart.Text = "0"
    End Sub
    Private Sub txtDuration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDuration.Leave
        If txtDuration.Text = "" Or txtDuration.Text = "." Then txtDuration.Text = "10"
    End Sub

    Private Sub txtSampleRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSampleRate.Leave
        ' Zero is also replaced here, so the rate handed to Processing is never 0 from this box.
        If txtSampleRate.Text = "" Or txtSampleRate.Text = "." Or txtSampleRate.Text = "0" Then txtSampleRate.Text = "10"
    End Sub

    ''' <summary>
    ''' Runs for every edit, browse or list pick. The previous file is closed before the name
    ''' changes, and the panel and OK button reflect whether the new name opened.
    ''' </summary>
    Private Sub cboLogFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogFile.TextChanged
        Dim intPos As Integer

        'Close any open files
        _LogFile.Close()

        _LogFile.FileName = cboLogFile.Text
        _LogFile.Open()

        If _LogFile.Status = LOG_STATUS.LOG_STATUS_OPEN Then
            'Extract out just the path name and set this as the default path
            If txtOutputFile.Text = "" Then
                ' The default output keeps everything up to and including the last dot.
                ' "C:\logs\run1.log" becomes "C:\logs\run1.xml". With no dot, intPos is 0 and no
                ' default is set.
                intPos = InStrRev(cboLogFile.Text, ".")
                If intPos Then txtOutputFile.Text = Mid(cboLogFile.Text, 1, intPos) & "xml"
            End If
            pnlLogFileInfo.Visible = True
            btnOK.Enabled = True

            ' The name after the last "\" or "/"; with neither, InStrRev returns 0 and the whole name is shown.
            lblName.Text = Mid(_LogFile.FileName, InStrRev(_LogFile.FileName.Replace("/", "\"), "\") + 1)
            lblCreated.Text = CStr(_LogFile.Created)
            lblFileSize.Text = FormatSize(_LogFile.Size)

            ' A length of 0 is reported as an incorrectly terminated log rather than as a real
            ' duration.
            If _LogFile.Length = 0 Then
                lblDuration.Text = "0 (incorrectly terminated log file)"
            Else
                lblDuration.Text = Helper.ConvertMilliseconds(CLng(_LogFile.Length))
            End If

            lblDeviceID.Text = CStr(_LogFile.DeviceID)

            'Add correct number of MIL-STD1553 and A429 and A717 channels to select channel to analyse
            _HW.M1553_Channels.Clear()
            ' Each channel list is emptied and refilled with one unnamed entry per channel the log
            ' reports. The filter dialogs and Processing then see the same channel counts as the
            ' log.
            _HW.A429_RxChannels.Clear()
            _HW.A429_TxChannels.Clear()
            _HW.A717_RxChannels.Clear()
            _HW.A717_TxChannels.Clear()
            For intX As Integer = 0 To _LogFile.M1553ChannelCount - 1
                _HW.M1553_Channels.Add("", True)
            Next intX
            For intX As Integer = 0 To _LogFile.A429RxChannelCount - 1
                _HW.A429_RxChannels.Add("", True)
            Next intX
            For intX As Integer = 0 To _LogFile.A429TxChannelCount - 1
                _HW.A429_TxChannels.Add("", True)
            Next intX
            For intX As Integer = 0 To _LogFile.A717RxChannelCount - 1
                _HW.A717_RxChannels.Add("", True)
            Next intX
            For intX As Integer = 0 To _LogFile.A717TxChannelCount - 1
                _HW.A717_TxChannels.Add("", True)
            Next intX
            ' The package's channels went with the old ones, so Process opens the package again.
            _HW.Package.FileName = ""

            'Set filter group enable flags
            grpA429Filter.Enabled = False
            ' Each filter button group is enabled only when the log has channels of that bus type.
            grpA717Filter.Enabled = False
            grpM1553Filter.Enabled = False
            If _LogFile.A429RxChannelCount > 0 Or _LogFile.A429TxChannelCount > 0 Then grpA429Filter.Enabled = True
            If _LogFile.A717RxChannelCount > 0 Or _LogFile.A717TxChannelCount > 0 Then grpA717Filter.Enabled = True
            If _LogFile.M1553ChannelCount > 0 Or _LogFile.M1553ChannelCount > 0 Then grpM1553Filter.Enabled = True

            'Set default event filename
            txtEventFile.Text = _LogFile.FileName.Replace(".log", ".evt")
        Else
            'Logfile selected was not valid
            pnlLogFileInfo.Visible = False
            ' Without a valid log the conversion cannot start, so OK stays disabled until another
            ' name opens.
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' These check boxes are only read by btnOK_Click in All mode, so they are enabled only then.
    ''' The sample rate box is used only in sampled mode.
    ''' </summary>
    Private Sub optCVTypeAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCVTypeAll.CheckedChanged
        chkChannelNo.Enabled = optCVTypeAll.Checked
        chkMsgNo.Enabled = optCVTypeAll.Checked
        chkIncomplete.Enabled = optCVTypeAll.Checked
        txtSampleRate.Enabled = optCVTypeSampled.Checked
    End Sub

    ''' <summary>
    ''' Keeps at most four "|"-separated names, newest first. For "a|b|c|d", adding "e" gives
    ''' "e|a|b|c|d", which is cut to "e|a|b|c".
    ''' </summary>
    Private Sub UpdateMRULogFiles(ByVal FileName As String)
        Dim strMRU() As String
        Dim intX As Integer

        'Get previous MRU list and add if not already present
        If InStr(_Reg.MRULogFiles, FileName) = 0 Then _Reg.MRULogFiles = (FileName & "|") & _Reg.MRULogFiles

        ' The list is rebuilt from its first four slots, with empty slots dropped. The trailing
        ' "|" added by the loop is then removed below.
        strMRU = _Reg.MRULogFiles.Split("|"c)
        _Reg.MRULogFiles = ""
        For intX = 0 To strMRU.Length - 1
            'Check for a maximum of 4 most recently used files only
            If intX = 4 Then Exit For

            If strMRU(intX) <> "" Then
                _Reg.MRULogFiles = _Reg.MRULogFiles & strMRU(intX) & "|"
            End If
        Next intX

        'Strip off last "|"
        _Reg.MRULogFiles = Mid(_Reg.MRULogFiles, 1, _Reg.MRULogFiles.Length - 1)

        Call RefreshMRULogFiles()
    End Sub

    ''' <summary>
    ''' Reloads the combo box drop-down from the stored list. The text box contents are not changed.
    ''' </summary>
    Private Sub RefreshMRULogFiles()
        Dim strMRU() As String
        Dim intX As Integer

        cboLogFile.Items.Clear()

        'Add to list of MRU files in the combobox
        strMRU = _Reg.MRULogFiles.Split("|"c)
        For intX = 0 To strMRU.Length - 1
            cboLogFile.Items.Add(strMRU(intX))
        Next intX
    End Sub

    ''' <summary>
    ''' Stored package entries may carry a prefix before a ";", and only the text after the first
    ''' ";" is shown. With no ";", InStr returns 0 and the whole entry appears.
    ''' </summary>
    Private Sub RefreshMRUPackageFiles()
        Dim strMRU() As String
        Dim intX As Integer

        cboPackageFile.Items.Clear()

        'Add to list of MRU files in the combobox
        strMRU = _Reg.MRUPackages.Split("|"c)
        For intX = 0 To strMRU.Length - 1
            cboPackageFile.Items.Add(Mid(strMRU(intX), InStr(strMRU(intX), ";") + 1))
        Next intX
    End Sub

    ''' <summary>
    ''' The package file controls are usable only while definitions are switched on.
    ''' </summary>
    Private Sub chkUsePackageDef_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsePackageDef.CheckedChanged
        grpUsePackageDef.Enabled = chkUsePackageDef.Checked
    End Sub

    Private Sub btnPackageFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPackageFile.Click
        Dim dlgOpen As New OpenFileDialog

        With dlgOpen
            .Title = "Select Package Definition File..."
            .Filter = "Packages (*.zpa, *.xpa)|*.zpa;*.xpa"
            .InitialDirectory = _Reg.PackagePath

            If .ShowDialog(Me) = DialogResult.OK Then
                cboPackageFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Releases any open device and the log file before the form goes. Because _HW is cleared, no
    ''' handler can use it after closing.
    ''' </summary>
    Private Sub LogAnalysis_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not _HW.ActiveDevice Is Nothing Then _HW.ActiveDevice.Close(False)
        _LogFile.Close()
        _HW = Nothing
    End Sub

    Private Sub btnM1553Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM1553Filter.Click
        ' Each filter dialog gets the shared _HW, whose channel lists cboLogFile_TextChanged sized
        ' from the current log.
        Dim f As New Filter(Zeus_Hardware.BUS_TYPE.TYPE_M1553, _HW)

        f.ShowDialog(Me)
    End Sub

    Private Sub btnA429Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA429Filter.Click
        Dim f As New Filter(BUS_TYPE.TYPE_A429, _HW)

        f.ShowDialog(Me)
    End Sub

    Private Sub btnA717Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA717Filter.Click
        Dim f As New Filter(BUS_TYPE.TYPE_A717, _HW)

        f.ShowDialog(Me)
    End Sub

    Private Sub btnEventFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEventFileBrowse.Click
        Dim openEventFile As New OpenFileDialog

        With openEventFile
            .Title = "Select Event File..."
            .Filter = "Event|*.evt"
            .DefaultExt = "evt"
            .InitialDirectory = _Reg.LogPath

            If .ShowDialog(Me) = DialogResult.OK Then
                txtEventFile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Any change, including the default set when a log opens, reloads the list. Names that cannot
    ''' be opened just leave it empty.
    ''' </summary>
    Private Sub txtEventFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEventFile.TextChanged
        'Should attempt to load the event file
        Call LoadEventFile(txtEventFile.Text)
    End Sub

    ''' <summary>
    ''' The first four lines are skipped as a header. Every later line is split on commas: three
    ''' fields make an event without an image, four make one with an image, and any other count is
    ''' skipped.
    ''' </summary>
    Private Sub LoadEventFile(ByVal FileName As String)
        Dim objFStream As FileStream
        Dim objTReader As StreamReader
        Dim strEvent As String
        Dim strArr() As String

        'Clear old event list
        lstEvents.Items.Clear()
        ' The picture belongs to the previously selected event, so it is hidden until a new
        ' selection loads one.
        picCapture.Visible = False

        Try
            'Attempt to open event file
            objFStream = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read)

            objTReader = New StreamReader(objFStream)
            If Not objTReader Is Nothing Then
                objTReader.ReadLine() 'Header
                objTReader.ReadLine() 'Log file
                objTReader.ReadLine() 'Event file version
                objTReader.ReadLine() 'Description String

                While objTReader.Peek >= 0
                    strEvent = objTReader.ReadLine
                    strArr = strEvent.Split(","c)

                    'split apart contents of file
                    Select Case strArr.Length
                        Case 3
                            lstEvents.Items.Add(New EventItem(strArr(0), strArr(1), strArr(2)))
                        Case 4
                            lstEvents.Items.Add(New EventItem(strArr(0), strArr(1), strArr(2), strArr(3)))
                    End Select
                End While

                ' Selecting the first event raises lstEvents_SelectedIndexChanged, which shows its
                ' image and sets the start time.
                If lstEvents.Items.Count > 0 Then lstEvents.SelectedIndex = 0
            End If

        Catch ex As Exception

        Finally
            ' Runs on both success and failure, so the file is released even if a read throws part
            ' way through. Events read before the error stay in the list.
            If Not objTReader Is Nothing Then objTReader.Close()
            If Not objFStream Is Nothing Then objFStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the selected event's capture and copies its time into the start box in whole seconds;
    ''' "01:02:03" gives "3723".
    ''' </summary>
    Private Sub lstEvents_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEvents.SelectedIndexChanged
        Dim newImage As Image
        Dim objEvent As EventItem = CType(lstEvents.SelectedItem, EventItem)

        picCapture.Visible = False
        If Not objEvent Is Nothing Then
            If objEvent.Image <> "" Then
                Try
                    'Attempt to load image file
                    newImage = Image.FromFile(objEvent.Image)

                    ' The old image is disposed before replacement. Image.FromFile keeps its file
                    ' open until the image is disposed.
                    If Not picCapture.Image Is Nothing Then picCapture.Image.Dispose()
                    picCapture.Image = newImage
                    ToolTip.SetToolTip(picCapture, objEvent.Image)
                    ' The path is kept in Tag so picCapture_Click knows which file to open.
                    picCapture.Tag = objEvent.Image
                    picCapture.Visible = True
                Catch ex As Exception

                End Try
            End If

            txtStart.Text = CStr(objEvent.GetTimeInSeconds)
        End If
    End Sub

    ''' <summary>
    ''' Finds the installed decoder whose format matches the loaded image, then checks the file's
    ''' extension against that decoder's list. "shot.jpg" becomes "*.JPG", which matches an entry
    ''' such as "*.JPG" in the JPEG decoder's list. No matching decoder or extension gives False.
    ''' </summary>
    Private Function IsImageFileOfFormat(ByVal FileName As String, ByVal Format As System.Drawing.Imaging.ImageFormat) As Boolean
        Dim strExt As String = "*" & Path.GetExtension(FileName).ToUpperInvariant()

        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            If codec.FormatID = Format.Guid AndAlso Not codec.FilenameExtension Is Nothing Then
                For Each strCodecExt As String In codec.FilenameExtension.Split(";"c)
                    If strCodecExt.Trim().ToUpperInvariant() = strExt Then Return True
                Next
            End If
        Next

        Return False
    End Function

    Private Sub picCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCapture.Click
        Dim strImageFile As String = CStr(picCapture.Tag)

        ' Opening the file with its associated program is only attempted when the displayed
        ' image's real format agrees with the file's extension.
        If picCapture.Image Is Nothing OrElse Not IsImageFileOfFormat(strImageFile, picCapture.Image.RawFormat) Then
            MsgBox("Error opening image file. The file is not a recognised image file...", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Opening Image File")
            Exit Sub
        End If

        Dim newProcess As New Process()
        'Assign the file path to be opened
        newProcess.StartInfo.FileName = strImageFile
        ' Set up the process to load in a window
        newProcess.StartInfo.UseShellExecute = True
        newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Try
            newProcess.Start()
        Catch
            MsgBox("Error opening image file. Cannot find associated JPG viewer...", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Opening Image File")
        End Try
    End Sub

    ''' <summary>
    ''' With no file chosen the dialog starts in the log folder; otherwise it preselects the current
    ''' file.
    ''' </summary>
    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXMLFile.Click
        Dim openFile As New OpenFileDialog

        With openFile
            .Title = "Select XML file to transform..."
            .Filter = "XML File|*.xml"
            .CheckFileExists = True

            If txtXMLFile.Text = "" Then
                .InitialDirectory = _Reg.LogPath
            Else
                .FileName = txtXMLFile.Text
            End If

            If .ShowDialog(Me) = DialogResult.OK Then
                txtXMLFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnXSLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXSLFile.Click
        Dim openFile As New OpenFileDialog

        With openFile
            .Title = "Select XSL transformation file..."
            .Filter = "XSL File|*.xsl"
            .CheckFileExists = True

            If txtXSLFile.Text = "" Then
                ' By default the dialog starts in the sample XSL templates folder under the
                ' program's directory.
                .InitialDirectory = Application.StartupPath & "\Samples\XSL Templates"
            Else
                .FileName = txtXSLFile.Text
            End If

            If .ShowDialog(Me) = DialogResult.OK Then
                txtXSLFile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click
        Dim dlgOutput As New SaveFileDialog

        With dlgOutput
            .Title = "Enter tranformation output file name..."
            .Filter = "All Files|*.*"

            If txtOutput.Text = "" Then
                .InitialDirectory = _Reg.LogPath
            Else
                .FileName = txtOutput.Text
            End If

            If .ShowDialog(Me) = DialogResult.OK Then
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Steps run in order: open the output, load the stylesheet, read the XML, transform. A failure
    ''' after the output opens jumps to FileStop so the writer is still closed.
    ''' </summary>
    Private Sub btnTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransform.Click
        Dim xslDoc As Xml.Xsl.XslTransform = New Xml.Xsl.XslTransform
        Dim outWriter As IO.StreamWriter
        Dim xpathDoc As Xml.XPath.XPathDocument
        Dim xmlResolver As Xml.XmlResolver

        xmlResolver = New Xml.XmlUrlResolver
        Dim blnSuccess As Boolean = False

        'Check output file
        Try
            ' Opened first so that a bad output path stops everything before any input is read.
            ' The StreamWriter creates or overwrites the file at this point.
            outWriter = New IO.StreamWriter(txtOutput.Text)
        Catch ex As Exception
            MsgBox("Error opening output file. Please ensure that the specified output file (" & txtOutput.Text & ") is valid.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Output File Error")
            Exit Sub
        End Try

        Cursor.Current = Cursors.WaitCursor

        'Load and compile XSL stylesheet
        Try
            xslDoc.Load(txtXSLFile.Text)
        Catch ex As Exception
            MsgBox("Error opening XSL file. Please ensure that the specified XSL file (" & txtXSLFile.Text & ") is valid.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "XSL File Error")
            GoTo FileStop
        End Try

        'Open XML file for transformation
        Try
            Dim xmlSettings As New Xml.XmlReaderSettings
            xmlSettings.DtdProcessing = Xml.DtdProcessing.Parse
            ' With no resolver, the reader does not fetch external resources that the XML file
            ' refers to.
            xmlSettings.XmlResolver = Nothing
            Using xmlIn As Xml.XmlReader = Xml.XmlReader.Create(txtXMLFile.Text, xmlSettings)
                xpathDoc = New Xml.XPath.XPathDocument(xmlIn)
            End Using
        Catch ex As Exception
            MsgBox("Error opening XML file. Please ensure that the specified XML file (" & txtXMLFile.Text & ") is valid.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "XML File Error")
            GoTo FileStop
        End Try

        'Attempt to transform the XML file with the XSL template to the output file
        Try
            ' The URL resolver passed here is used by the stylesheet's own references during the
            ' transform.
            xslDoc.Transform(xpathDoc, Nothing, outWriter, xmlResolver)
            blnSuccess = True

            'If it fails to open, display an error message
        Catch ex As Exception
            MsgBox("The transformation process encountered an error, please ensure that your XML and XSL files are formatted correctly and that the output file specified is valid.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Transformation Error")
        End Try

FileStop:
        outWriter.Close()
        Cursor.Current = Cursors.Default

        ' The offer to open the output is only made when Transform returned without an exception.
        If blnSuccess Then
            If MsgBox("The trasformation process has completed, would you like to open the output file with the associated program?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton1, "Trasformation Complete") = MsgBoxResult.Yes Then
                Dim newProcess As New Process

                'Assign the file path to be opened
                newProcess.StartInfo.FileName = txtOutput.Text
                ' Set up the process to load in a window
                newProcess.StartInfo.UseShellExecute = True
                newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                Try
                    newProcess.Start()
                Catch
                    MsgBox("Error opening output file. Cannot find associated viewer...", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Opening Output File")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tooltip shows the whole path, which may be too long for the box.
    ''' </summary>
    Private Sub txtFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXSLFile.TextChanged, txtOutput.TextChanged
        ToolTip.SetToolTip(CType(sender, Control), CStr(sender.text))
    End Sub

    Private Sub txtXMLFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXMLFile.TextChanged
        ToolTip.SetToolTip(CType(sender, Control), CStr(sender.text))

        'If no output file selected, automatically assume we want an output file style using the same name, in same directory as input but with a .txt extension
        Try
            If txtOutput.Text = "" Then
                ' Replaces the text from the last dot onward with ".txt", so "C:\out\run1.xml"
                ' gives "C:\out\run1.txt". With no dot, Mid gets a length of -1 and throws, and
                ' the empty Catch leaves the output name unchanged.
                txtOutput.Text = Mid(txtXMLFile.Text, 1, InStrRev(txtXMLFile.Text, ".") - 1) & ".txt"
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
