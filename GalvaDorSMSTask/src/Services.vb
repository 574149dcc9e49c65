''' <summary>
''' Finds every type in this assembly that directly or through inheritance implements IService,
''' creates one instance of each when constructed, and keeps them in IServices for Names to read.
''' The shared helpers turn an object into Base64 text of its BinaryFormatter bytes and back. That
''' text is the form the services' Parameter property expects.
''' </summary>
Public Class Services
    Public IServices As New System.Collections.Generic.List(Of IService)
    Public a As New System.Collections.ArrayList

    Public ReadOnly Property Names() As System.Collections.ArrayList
        Get
            Return GetNames()
        End Get
    End Property

    Public Sub New()
        LoadServices()
    End Sub

    Private Sub LoadServices()
        ' Since the caller is New in this same class, this yields the assembly that holds
        ' Services, so only service classes compiled alongside it are found.
        Dim a As System.Reflection.Assembly = System.Reflection.Assembly.GetCallingAssembly()
        Dim types() As System.Type = a.GetTypes()
        Dim obj As IService
        For Each type As System.Type In types
            Dim interfaces() As System.Type = type.GetInterfaces()
            For Each face As System.Type In interfaces
                ' IService is not among its own interfaces, so the interface itself is never
                ' instantiated; only implementing classes match.
                If face.Equals(GetType(IService)) Then
                    ' CreateInstance by full name uses the public parameterless constructor, and
                    ' its Object result is converted to IService when assigned.
                    obj = a.CreateInstance(type.FullName)
                    IServices.Add(obj)
                End If
            Next
        Next
    End Sub

    Private Function GetNames() As System.Collections.ArrayList
        Dim a As New System.Collections.ArrayList
        Dim i As IService
        For Each i In IServices
            a.Add(i.Name)
        Next
        Return a
    End Function

    Public Shared Function SerializeObject(ByVal Parameter As Object) As String
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim str As New System.IO.MemoryStream
        bf.Serialize(str, Parameter)
        Dim strParameter As String = System.Convert.ToBase64String(str.GetBuffer)
        str.Close()
        Return strParameter
    End Function

    Public Shared Function DeserializeObject(ByVal Parameter As String) As Object
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ' Non-Base64 input throws FormatException here, before any deserialization starts.
        Dim Memory() As Byte = System.Convert.FromBase64String(Parameter)
        Dim str As New System.IO.MemoryStream(Memory)
        DeserializeObject = bf.Deserialize(str)
    End Function
End Class
