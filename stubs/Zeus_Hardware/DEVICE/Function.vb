' Part of the stand-in for the missing Zeus_Hardware assembly: the package's functions.
Imports System.Xml

Namespace DEVICE

    ''' <summary>A user function of the package: a named list of values, found by its Index.</summary>
    Public Class [Function]
        Inherits PackageItem

        Public Index As Integer
        Public Data() As Integer

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Index", Index)
            If Data IsNot Nothing Then X.SetAttribute("Data", String.Join(",", Data))
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Index = CInt(X.GetAttribute("Index"))
            If X.HasAttribute("Data") Then Data = Array.ConvertAll(X.GetAttribute("Data").Split(","c), Function(S) CInt(S))
        End Sub

    End Class

    Public Class FunctionCollection
        Inherits ItemCollection(Of [Function])

        ''' <summary>Adds a function; Index -1 takes the next free index. UserDefined is kept for
        ''' the callers.</summary>
        Public Function Add(ByVal Name As String, ByVal Index As Integer, ByVal UserDefined As Boolean) As [Function]
            If Index = -1 Then
                Index = 0
                For Each G As [Function] In List
                    If G.Index >= Index Then Index = G.Index + 1
                Next
            End If
            Dim F As New [Function] With {.Name = Name, .Index = Index}
            List.Add(F)
            Return F
        End Function

        ''' <summary>The function with that Index; Nothing when there is none.</summary>
        Public Function [Function](ByVal Index As Integer) As [Function]
            Return List.Find(Function(F) F.Index = Index)
        End Function

    End Class

End Namespace
