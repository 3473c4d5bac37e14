' Stand-in for Windows' WMI (System.Management), used off Windows only: it answers the
' Win32_VideoController query of Form_main from the display adapters' class keys in the registry,
' HKLM\SYSTEM\CurrentControlSet\Control\Class\{4d36e968-e325-11ce-bfc1-08002be10318}\NNNN:
' Name from DriverDesc, DriverVersion from DriverVersion. Any other query throws ManagementException.
Namespace System.Management

    Public Class ManagementException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementBaseObject
        Private ReadOnly properties As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            Me.properties = properties
        End Sub

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            If Not properties.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
            Return properties(propertyName)
        End Function
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            MyBase.New(properties)
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly objects As List(Of ManagementBaseObject)

        Friend Sub New(ByVal objects As List(Of ManagementBaseObject))
            Me.objects = objects
        End Sub

        Public Function GetEnumerator() As ManagementObjectEnumerator
            Return New ManagementObjectEnumerator(objects)
        End Function

        Private Function GetEnumeratorOfAny() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Class ManagementObjectEnumerator
            Implements IEnumerator

            Private ReadOnly objects As List(Of ManagementBaseObject)
            Private index As Integer = -1

            Friend Sub New(ByVal objects As List(Of ManagementBaseObject))
                Me.objects = objects
            End Sub

            Public ReadOnly Property Current() As ManagementBaseObject
                Get
                    Return objects(index)
                End Get
            End Property

            Private ReadOnly Property CurrentOfAny() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                index += 1
                Return index < objects.Count
            End Function

            Public Sub Reset() Implements IEnumerator.Reset
                index = -1
            End Sub
        End Class
    End Class

    Public Class ManagementObjectSearcher
        Private Const display_class_key As String = "SYSTEM\CurrentControlSet\Control\Class\{4d36e968-e325-11ce-bfc1-08002be10318}"
        Private ReadOnly queryString As String

        ''' <summary>
        ''' The scope argument is ignored in this stub, unlike System.Management, where the searcher
        ''' runs the query in the WMI namespace that scope names, such as root\CIMV2.
        ''' </summary>
        Public Sub New(ByVal scope As String, ByVal queryString As String)
            Me.queryString = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If Not String.Equals(queryString.Trim(), "SELECT * FROM Win32_VideoController", StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("Invalid query")
            End If

            Dim adapters As New List(Of ManagementBaseObject)
            Using class_key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(display_class_key, False)
                If class_key IsNot Nothing Then
                    Dim names As String() = class_key.GetSubKeyNames()
                    Array.Sort(names)
                    For Each name As String In names
                        If name.Length = 4 AndAlso name.All(AddressOf Char.IsDigit) Then
                            Using adapter = class_key.OpenSubKey(name, False)
                                adapters.Add(New ManagementObject(New Dictionary(Of String, Object) From {
                                    {"Name", adapter.GetValue("DriverDesc")},
                                    {"DriverVersion", adapter.GetValue("DriverVersion")}}))
                            End Using
                        End If
                    Next
                End If
            End Using
            Return New ManagementObjectCollection(adapters)
        End Function
    End Class

End Namespace
