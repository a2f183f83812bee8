Imports System.Runtime
Imports System.Runtime.Serialization.Formatters
Imports System.Xml

Imports System.Reflection


Namespace Qt.Serialization2
''' <summary>
''' Static helpers that turn objects into strings and back: binary as Base64, JSON and XML data
''' contracts, XmlSerializer, and JPEG images as Base64. Each pair works the same way, writing into
''' or reading from an in-memory stream that is rewound to position zero first.
''' </summary>
Public Class Serialization


    ''' <summary>
    ''' Confines binary deserialization to types defined in the executing assembly.
    ''' </summary>
    Public Class UBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' The assembly name from the stream is ignored. typeName must be the full name of a type
        ''' in the executing assembly, otherwise a SerializationException stops deserialization.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim executeAssembly As Assembly = Assembly.GetExecutingAssembly
            Dim resolved As Type = executeAssembly.GetType(typeName)
            If resolved Is Nothing Then
                Throw New System.Runtime.Serialization.SerializationException("Type cannot be resolved: " & typeName)
            End If
            Return resolved
        End Function

    End Class


    ''' <summary>
    ''' Returns the BinaryFormatter byte stream encoded as Base64, the form BinaryDeSerialization
    ''' accepts.
    ''' </summary>
    Public Shared Function BinarySerialization(Vobject As Object) As String

        Dim Bf As New Binary.BinaryFormatter

        Dim mm As New System.IO.MemoryStream
        Bf.Serialize(mm, Vobject)
        ' Serialize leaves the position at the end, so without this rewind Read would return
        ' nothing.
        mm.Position = 0
        ' The upper bound is Length - 1, so the buffer holds exactly Length bytes.
        Dim Buffer(0 To mm.Length - 1) As Byte
        mm.Read(Buffer, 0, mm.Length)
        Return Convert.ToBase64String(Buffer)

    End Function
    ''' <summary>
    ''' Context is encoded as UTF-8 before parsing, and VObject names the data contract type to
    ''' build.
    ''' </summary>
    Public Shared Function JsionDeSerialization(Context As String, VObject As Type) As Object

        Dim JsonSerializer As New System.Runtime.Serialization.Json.DataContractJsonSerializer(VObject)
        Dim ms As New System.IO.MemoryStream
        Dim Buffers() As Byte = System.Text.Encoding.UTF8.GetBytes(Context)
        ms.Write(Buffers, 0, Buffers.Length)
        ms.Position = 0

        Dim obj = JsonSerializer.ReadObject(ms)
        ms.Close()
        Return obj

    End Function
    ''' <summary>
    ''' Counterpart of XmlSerialization: UTF-8 text is parsed by an XmlSerializer built for VType.
    ''' </summary>
    Public Shared Function XmlDeSerialization(VContent As String, VType As Type) As Object

        Dim xs As New System.Xml.Serialization.XmlSerializer(VType)

        Dim Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(VContent)
        Dim mm As New IO.MemoryStream
        mm.Write(Bytes, 0, Bytes.Length)
        mm.Position = 0
        Dim obj = xs.Deserialize(mm)
        Return obj

    End Function
    ''' <summary>
    ''' Writes UTF-8 XML from a DataContractSerializer built for the runtime type, so VObject must
    ''' not be Nothing.
    ''' </summary>
    Public Shared Function DataSerialization(VObject As Object) As String


        Dim ds As New System.Runtime.Serialization.DataContractSerializer(VObject.GetType)
        Dim ms As New IO.MemoryStream
        ds.WriteObject(ms, VObject)
        ms.Position = 0
        Dim Buffer(0 To ms.Length - 1) As Byte
        ms.Read(Buffer, 0, Buffer.Length)
        Return System.Text.Encoding.UTF8.GetString(Buffer)

    End Function
    ''' <summary>
    ''' Each name in Vlist becomes an override on VObject's runtime type marked XmlIgnore, so those
    ''' members are left out of the output. An empty list gives the same result as the one-argument
    ''' overload.
    ''' </summary>
    Public Shared Function XmlSerialization(VObject As Object, Vlist As List(Of String)) As String


        Dim xs As System.Xml.Serialization.XmlAttributeOverrides = New System.Xml.Serialization.XmlAttributeOverrides
        For Each prpName As String In Vlist

            ' Ignore each property name in the list  
            Dim xa As System.Xml.Serialization.XmlAttributes = New System.Xml.Serialization.XmlAttributes()
            xa.XmlIgnore = True
            ' Assign attribute overrides for each property to ignore  
            xa.XmlElements.Add(New System.Xml.Serialization.XmlElementAttribute(prpName))
            xs.Add(VObject.GetType(), prpName, xa)

        Next

        ' The serializer is built for each call with these overrides, keyed on the runtime type.
        Dim xm As New System.Xml.Serialization.XmlSerializer(VObject.GetType, xs)

        Dim mm As New System.IO.MemoryStream()
        xm.Serialize(mm, VObject)
        mm.Position = 0
        Dim buffers(0 To mm.Length - 1) As Byte
        mm.Read(buffers, 0, buffers.Length)
        Return System.Text.Encoding.UTF8.GetString(buffers)

    End Function
    Public Shared Function JsionSerialization(VObject As Object) As String


        Dim JsonSerializer As New System.Runtime.Serialization.Json.DataContractJsonSerializer(VObject.GetType)
        Dim ms As New IO.MemoryStream
        JsonSerializer.WriteObject(ms, VObject)

        ms.Position = 0
        Dim Buffer(0 To ms.Length - 1) As Byte
        ms.Read(Buffer, 0, ms.Length)
        Dim Str As String = System.Text.Encoding.UTF8.GetString(Buffer)
        ms.Close()
        Return Str

    End Function

    ''' <summary>
    ''' Plain XmlSerializer output decoded as UTF-8 text, readable back through XmlDeSerialization
    ''' with the same type.
    ''' </summary>
    Public Shared Function XmlSerialization(VObject As Object) As String


        Dim xm As New System.Xml.Serialization.XmlSerializer(VObject.GetType)

        Dim mm As New System.IO.MemoryStream
        xm.Serialize(mm, VObject)
        mm.Position = 0
        Dim buffers(0 To mm.Length - 1) As Byte
        mm.Read(buffers, 0, buffers.Length)
        Return System.Text.Encoding.UTF8.GetString(buffers)

    End Function
    ''' <summary>
    ''' Re-encodes the image as JPEG, whatever its source format, then returns Base64 that
    ''' ImageDeSerialization decodes.
    ''' </summary>
    Public Shared Function ImageSerialization(Vimage As System.Drawing.Image) As String


        Dim ms As New System.IO.MemoryStream
        Vimage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        ms.Position = 0
        Dim buffer(0 To ms.Length - 1) As Byte
        ms.Read(buffer, 0, ms.Length)
        Dim ImgText As String = Convert.ToBase64String(buffer)



        Return ImgText

    End Function
    Public Shared Function BinaryDeSerialization(VContent As String) As Object

        Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ' Full assembly names and a low type filter level apply, and UBinder further limits
        ' resolution to the executing assembly.
        Bf.AssemblyFormat = FormatterAssemblyStyle.Full
        Bf.FilterLevel = TypeFilterLevel.Low
        Bf.Binder = New UBinder
        Dim m As New IO.MemoryStream
        ' Input must be Base64, as produced by BinarySerialization; other text makes
        ' FromBase64String throw.
        Dim Buffers() As Byte = Convert.FromBase64String(VContent)
        m.Write(Buffers, 0, Buffers.Length)
        m.Position = 0

        Return Bf.Deserialize(m)

    End Function
    Public Shared Function ImageDeSerialization(Vimage As String) As System.Drawing.Image

        Dim Buffer() As Byte = Convert.FromBase64String(Vimage)
        Dim ms As New System.IO.MemoryStream
        ms.Write(Buffer, 0, Buffer.Length)
        ms.Position = 0
        ' Image.FromStream reads from the stream on demand, so the stream has to stay open for as
        ' long as the image is used.
        Dim image As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
        Return image

    End Function
    ''' <summary>
    ''' Counterpart of DataSerialization: VType must match the type that was written.
    ''' </summary>
    Public Shared Function DataDeSerialization(VContent As String, VType As Type) As Object

        Dim ss As New System.Runtime.Serialization.DataContractSerializerSettings

        Dim ds As New System.Runtime.Serialization.DataContractSerializer(VType)

        Dim Buffers() As Byte = System.Text.Encoding.UTF8.GetBytes(VContent)
        Dim mm As New IO.MemoryStream
        mm.Write(Buffers, 0, Buffers.Length)
        mm.Position = 0
        Dim obj = ds.ReadObject(mm)
        Return obj

    End Function


End Class
End Namespace
