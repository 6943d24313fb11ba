' A dialog for editing one function in the hardware package. The constructor either adds a new
' function with a placeholder name or fetches an existing one by index, then shows its name.
' Clicking OK copies the edited name back. Loading data reads a csv or txt file, splits it into
' values and stores the integers directly on the function. FunctionRef exposes the function's
' index so the caller can locate it afterwards.
Option Strict On
Option Explicit On

Imports Zeus_Hardware
Imports System.IO

Public Class FunctionManager

    Public Sub New(ByRef HW As HW, Optional ByVal FunctionIndex As Integer = -1)                ' index of an existing function, or -1 for a new function

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        _HW = HW

        If FunctionIndex = -1 Then
            ' The new function joins the package here, at construction, not when OK is clicked.
            _Function = _HW.Package.Functions.Add("<function name>", -1, True)
        Else
            _Function = _HW.Package.Functions.Function(FunctionIndex)
        End If
        txtName.Text = _Function.Name

    End Sub

    Private _HW As HW
    Private _Function As DEVICE.Function

    Public ReadOnly Property FunctionRef() As Object
        Get
            Return _Function.Index
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Only the name is written here; loaded data was already stored on the function when the
        ' file was read.
        _Function.Name = txtName.Text

    End Sub

    Private Sub btnLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadData.Click

        Dim OFD As New OpenFileDialog                                                           ' use to find file name to open
        Dim I As Integer
        Dim TempData() As Integer

        With OFD
            .Title = "Select Function Data (csv) File:"
            .Filter = "CSV Files|*.csv|TXT Files|*.txt"                                         ' look at csv and txt files
            If .ShowDialog = DialogResult.OK Then

                Try
                    Dim S As String
                    Dim list() As String

                    Using FS As New FileStream(.FileName, FileMode.Open, FileAccess.Read)
                        Using SR As New StreamReader(FS)
                            S = SR.ReadToEnd()
                        End Using
                    End Using

                    ' CR and LF are separate delimiters, so "1,2" CRLF "3" yields "1","2","","3";
                    ' the empty entries are skipped below.
                    list = S.Split(New Char() {Chr(&H2C), Chr(13), Chr(10)})                    ' decimate string based on comma (ascii , = 2C = 44) and line breaks

                    For I = 0 To list.Length - 1
                        If list(I) <> "" Then
                            If TempData Is Nothing Then
                                ReDim TempData(0 To 0)                                          ' redimension variable 
                            Else
                                ' Grows the array by one slot, which the next line fills as the
                                ' last element.
                                ReDim Preserve TempData(0 To TempData.Length)    ' redim to the proper length
                            End If
                            ' Val reads the leading number and gives 0 for non-numeric text
                            ' ("12abc" gives 12, "x" gives 0); CInt rounds to even, so "2.5" gives
                            ' 2.
                            TempData(TempData.Length - 1) = CInt(Val(list(I)))
                        End If
                    Next

                    _Function.Data = TempData                                               ' save the loaded data into the function

                Catch ex As Exception

                    ' A read failure or an Integer overflow in CInt ends up here, and the
                    ' function's data is left unchanged.
                    MsgBox("An error occured loading the function data file. Ensure the data file is a comma seperated file format.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error Loading Function Data File")

                End Try

            End If
        End With

    End Sub
End Class
