Imports System.Reflection
Imports System.Runtime.Serialization

''' <summary>
''' Lets a BinaryFormatter read only the types a data file is made of: the types the reader
''' expects and, from each of them, its array element type, its generic arguments and the types
''' of the fields it is written by, and so on down. Any other type named in the file throws
''' SerializationException, so the file is refused before anything of that type is made.
''' </summary>
Public Class DataFileBinder
    Inherits SerializationBinder

    Private ReadOnly Expected As New List(Of Type)

    Public Sub New(ByVal ParamArray ExpectedTypes() As Type)
        For Each ExpectedType As Type In ExpectedTypes
            Allow(ExpectedType)
        Next
    End Sub

    Private Sub Allow(ByVal AllowedType As Type)
        If Expected.Contains(AllowedType) Then Exit Sub
        Expected.Add(AllowedType)
        If AllowedType.IsArray Then Allow(AllowedType.GetElementType())
        For Each Argument As Type In AllowedType.GetGenericArguments()
            Allow(Argument)
        Next
        ' A drive's picture, a field of type Image, is written as the Bitmap it holds.
        If AllowedType Is GetType(Image) Then Allow(GetType(Bitmap))
        ' A type that writes itself (ISerializable, such as Bitmap) is not written by its fields.
        If GetType(ISerializable).IsAssignableFrom(AllowedType) Then Exit Sub
        Dim Declaring As Type = AllowedType
        Do While Declaring IsNot Nothing
            For Each Field As FieldInfo In Declaring.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If Not Field.IsNotSerialized Then Allow(Field.FieldType)
            Next
            Declaring = Declaring.BaseType
        Loop
    End Sub

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim Requested As Type = Type.GetType(typeName & ", " & assemblyName)
        If Requested IsNot Nothing AndAlso Expected.Contains(Requested) Then
            Return Requested
        End If
        Throw New SerializationException("Unexpected type in data file: " & typeName)
    End Function
End Class
