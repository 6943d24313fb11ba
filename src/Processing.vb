Option Strict On
Option Explicit On 

Imports Zeus_Hardware

''' <summary>
''' Form displayed while the system is converting a log file
''' </summary>
''' <remarks></remarks>
Partial Public Class Processing

    ''' <summary>
    ''' Source of the ConvertAction events; the same instance is used to attach the handler on Load
    ''' and to detach it on Closing.
    ''' </summary>
    Private _HW As HW
    ''' <summary>
    ''' Drives the conversion and is read for CurrentTime on each progress update.
    ''' </summary>
    Private _LogFile As LOGFILE.LogFile

    Private _ConversionType As LOGFILE.CV_TYPE
    ''' <summary>
    ''' Kept as Integer and cast to LOGFILE.CV_PARAMS only when the conversion is started.
    ''' </summary>
    Private _Params As Integer
    Private _XMLFileName As String


    ''' <summary>
    ''' Stays 0 when the caller omits it and is passed unchanged to StartConversion.
    ''' </summary>
    Private _SampleRate As Integer

    ''' <summary>
    ''' Only stores the arguments; nothing is converted until the form's Load event runs.
    ''' </summary>
    Public Sub New(ByRef HW As HW, ByRef LogFile As LOGFILE.LogFile, ByVal XMLFileName As String, ByVal ConversionType As LOGFILE.CV_TYPE, ByVal Params As Integer, Optional ByVal SampleRate As Integer = 0)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _HW = HW
        _LogFile = LogFile

        _XMLFileName = XMLFileName
        _ConversionType = ConversionType
        _Params = Params
        _SampleRate = SampleRate


    End Sub

    Private Sub Processing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handler is attached before the conversion starts so LOG_START is not missed; Closing
        ' detaches it again.
        AddHandler _HW.ConvertAction, AddressOf ConvertAction
        _LogFile.StartConversion(_ConversionType, _XMLFileName, CType(_Params, LOGFILE.CV_PARAMS), _SampleRate)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only requests a stop; the form stays open until LOG_DONE arrives, and a CONV_STOP result
        ' is handled like completion.
        _LogFile.StopConversion()
    End Sub

    ''' <summary>
    ''' Param means a percentage for LOG_PROGRESS and a LOGFILE_PARAM result code for LOG_DONE.
    ''' </summary>
    Private Sub ConvertAction(ByVal Action As ACTION_EVENT, ByVal Param As Long)

        Dim HasError As Boolean = False

        Select Case Action
            Case ACTION_EVENT.LOG_START
                pgbProcess.Value = 0
                lblProcess.Text = "Starting conversion..."
            Case ACTION_EVENT.LOG_PROGRESS
                If Param > pgbProcess.Maximum Then
                    ' ProgressBar.Value throws above Maximum, so larger values are clamped.
                    pgbProcess.Value = pgbProcess.Maximum
                Else
                    pgbProcess.Value = CInt(Param)
                End If
                ' For Param 42 the label reads "Converting... (42%, " followed by CurrentTime as
                ' formatted by Helper.ConvertMilliseconds and ")".
                lblProcess.Text = "Converting... (" & CStr(Param) & "%, " & Helper.ConvertMilliseconds(_LogFile.CurrentTime) & ")"
            Case ACTION_EVENT.LOG_DONE
                Select Case Param
                    Case LOGFILE_PARAM.CONV_COMPLETE, LOGFILE_PARAM.CONV_STOP
                        pgbProcess.Value = 100
                        If chkOpenOutput.Checked = True Then
                            Dim MyProcess As New Process
                            ' With UseShellExecute the output file opens in whatever program is
                            ' associated with it.
                            MyProcess.StartInfo.FileName = _XMLFileName
                            MyProcess.StartInfo.UseShellExecute = True
                            MyProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            Try
                                MyProcess.Start()
                            Catch
                                ' A failed Start is only reported; the form still closes below.
                                MsgBox("Error opening output file. Cannot find associated XML viewer...", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Opening Output File")
                            End Try
                        End If
                    Case Else
                        ' Result codes other than complete, stop and error close the form without
                        ' any message.
                        If Param = LOGFILE_PARAM.CONV_ERROR Then
                           
                            MsgBox("An error occured processing the log file (" & _XMLFileName & "). Please check that the specified file names and locations are correct.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Processing Log File")
                        End If
                End Select

                ' Every LOG_DONE closes the form, which also removes the handler.
                Me.Close()
        End Select

        ' Pumps pending messages so the updated bar and text are painted before returning.
        Application.DoEvents()

    End Sub

    Private Sub Processing_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Once detached, later events from an HW instance that outlives this form no longer reach
        ' ConvertAction.
        RemoveHandler _HW.ConvertAction, AddressOf ConvertAction
    End Sub

End Class
