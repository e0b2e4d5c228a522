Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports System.CodeDom.Compiler

Namespace Nominatim

    Public Class Serializer

        Public Shared ReadOnly Property TargetNamespace() As String
            Get
                Return "http://www.w3.org/2001/XMLSchema"
            End Get
        End Property

        Public Shared Function GetNamespaces() As XmlSerializerNamespaces
            Dim xsn As New XmlSerializerNamespaces()

            xsn.Add("xs", "http://www.w3.org/2001/XMLSchema")
            xsn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

            Return xsn
        End Function

        Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
            Dim x As New XmlSerializer(ObjType, TargetNamespace)
            Dim m As New MemoryStream
            Dim Xml As String

            Dim writer As New XmlTextWriter(m, Encoding.UTF8)
            If PrettyPrint = True Then
                writer.Formatting = Formatting.Indented
                writer.Indentation = 1
                writer.IndentChar = Convert.ToChar(&H9)
            End If
            writer.Namespaces = True

            x.Serialize(writer, Obj, GetNamespaces())

            ' GetBuffer returns the whole backing array; bounding it by m.Length leaves out unused
            ' capacity.
            Xml = Encoding.UTF8.GetString(m.GetBuffer(), 0, CInt(m.Length))
            writer.Close()
            m.Close()

            ' The UTF-8 writer emits a byte order mark; cutting everything before the first '<'
            ' drops it from the string.
            Xml = Xml.Substring(Xml.IndexOf(Convert.ToChar(&H3C)))
            ' Trailing characters after the last '>' are dropped as well.
            Xml = Xml.Substring(0, (Xml.LastIndexOf(Convert.ToChar(&H3E)) + 1))
            Return Xml
        End Function


        Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
            Dim x As New XmlSerializer(ObjType, TargetNamespace)
            Dim r As New StringReader(Xml)
            Dim Obj As Object
            Dim reader As New XmlTextReader(r)
            ' With no resolver, external entities or DTDs named in the document are not fetched.
            reader.XmlResolver = Nothing

            Obj = x.Deserialize(reader)
            reader.Close()
            r.Close()

            Return Obj
        End Function

        ''' <summary>
        ''' Shared by all callers, so setting PrettyPrint changes output for every type.
        ''' </summary>
        Private Shared __PrettyPrint As Boolean
        Public Shared Property PrettyPrint() As Boolean
            Get
                Return __PrettyPrint
            End Get
            Set(ByVal Value As Boolean)
                __PrettyPrint = Value
            End Set
        End Property
    End Class

End Namespace
