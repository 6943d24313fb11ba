Option Strict Off
Option Explicit On 
Namespace Properties
Friend Module [Global]
    Public Function NotNullValidation(ByVal sender As Object, ByVal FieldName As String, Optional ByVal DefaultText As String = "") As Boolean
        If sender.Text = "" Then
            If DefaultText = "" Then
                MsgBox("You must enter a value for the " & FieldName & " field.", MsgBoxStyle.Exclamation, "Invalid Entry")
                Return True
            Else
                sender.text = DefaultText
            End If
        End If
    End Function
    Public Function LimitEntry(ByVal Text As String, ByVal KeyChar As Char, ByVal NoDecimal As Boolean, ByVal NoNegative As Boolean) As Boolean
        If CStr(KeyChar) = "-" Then
            If NoNegative Then Return True
            If InStr(Text, "-") <> 0 Or Trim(Text) <> "" Then Return True
        ElseIf CStr(KeyChar) = "." Then
            If NoDecimal Then Return True
            If InStr(Text, ".") <> 0 Then Return True
        Else
            If Asc(KeyChar) < Asc("0") Or Asc(KeyChar) > Asc("9") Then
                If Asc(KeyChar) <> 8 Then
                    Return True
                End If
            End If
        End If
    End Function
    Public Function NotWithinRange(ByVal sender As Object, ByVal FieldName As String, ByVal Min As Decimal, ByVal Max As Decimal, ByVal DefaultValue As Decimal)
        ' checks for blank entry
        If sender.Text = "" Then
            sender.Text = DefaultValue
        End If
        If Not IsNumeric(sender.Text) OrElse (sender.Text > Max Or sender.Text < Min) Then
            MsgBox("The specified value for " & FieldName & " must be between " & Min & " and " & Max & ".", MsgBoxStyle.Exclamation, "Invalid Value")
            sender.selectall()
            Return True
        End If
    End Function
    Public Function GetComparitorString(ByVal Value As Integer) As String
        Select Case Value
            Case 0
                Return "="
            Case 1
                Return "!="
            Case 2
                Return ">="
            Case 3
                Return "<="
            Case 4
                Return ">"
            Case 5
                Return "<"
            Case Else
                Return ""
        End Select
    End Function
    Public Function GetComparitorValue(ByVal Value As String) As Integer
        Select Case Value
            Case "="
                Return 0
            Case "!="
                Return 1
            Case ">="
                Return 2
            Case "<="
                Return 3
            Case ">"
                Return 4
            Case "<"
                Return 5
            Case Else
                Return -1
        End Select
    End Function
End Module
End Namespace
