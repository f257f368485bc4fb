' Stand-in for WMI's System.Management (Mono's throws NotImplementedException at the first query): the classes the
' code uses, answering "SELECT * FROM Win32_x [WHERE Property = 'value']" from this machine's facts (Win32Classes.vb).
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Text.RegularExpressions

Namespace Global.System.Management

    Public Class ManagementException
        Inherits SystemException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly queryString As String

        Public Sub New(queryString As String)
            Me.queryString = queryString
        End Sub

        ' Only the namespace root\CIMV2 exists here, so the scope names nothing else.
        Public Sub New(scope As String, queryString As String)
            ' The scope is ignored here; the real searcher connects to the namespace it names and
            ' fails on one that doesn't exist.
            Me.New(queryString)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            ' Only this one form is parsed; real WQL also accepts property lists, AND, OR and
            ' LIKE, which fail here as "Invalid query".
            Dim query = Regex.Match(queryString, "^\s*SELECT\s+\*\s+FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*(?:'([^']*)'|(\S+)))?\s*$", RegexOptions.IgnoreCase)
            If Not query.Success Then Throw New ManagementException("Invalid query")

            Dim found As New List(Of ManagementBaseObject)
            For Each obj In Win32Classes.Instances(query.Groups(1).Value)
                If Not query.Groups(2).Success OrElse String.Equals(Convert.ToString(obj(query.Groups(2).Value)),
                        query.Groups(3).Value & query.Groups(4).Value, StringComparison.OrdinalIgnoreCase) Then
                    found.Add(obj)
                End If
            Next
            Return New ManagementObjectCollection(found)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ReadOnlyCollection(Of ManagementBaseObject)

        Friend Sub New(objects As IList(Of ManagementBaseObject))
            MyBase.New(objects)
        End Sub
    End Class

    Public Class ManagementBaseObject
        Public ReadOnly Property Properties As PropertyDataCollection

        Friend Sub New(properties As IList(Of PropertyData))
            Me.Properties = New PropertyDataCollection(properties)
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                For Each p In Properties
                    If String.Equals(p.Name, propertyName, StringComparison.OrdinalIgnoreCase) Then Return p.Value
                Next
                Throw New ManagementException("Not found")
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(properties As IList(Of PropertyData))
            MyBase.New(properties)
        End Sub
    End Class

    Public Class PropertyDataCollection
        Inherits ReadOnlyCollection(Of PropertyData)

        Friend Sub New(properties As IList(Of PropertyData))
            MyBase.New(properties)
        End Sub
    End Class

    Public Class PropertyData
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object

        Friend Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

End Namespace
