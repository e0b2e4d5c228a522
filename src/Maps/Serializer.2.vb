Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

Namespace Maps

    Public Class Serializer
        Private Shared __PrettyPrint As Boolean

        Public Shared ReadOnly Property TargetNamespace() As String
            Get
                Return "http://schemas.example/Maps.xsd"
            End Get
        End Property

        Public Shared Function GetNamespaces() As XmlSerializerNamespaces
            Dim Ns As New XmlSerializerNamespaces()
            Ns.Add("", "http://schemas.example/Maps.xsd")
            Ns.Add("xs", "http://www.w3.org/2001/XMLSchema")
            Ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            Return Ns
        End Function

        Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
            Dim Ser As New XmlSerializer(ObjType, TargetNamespace)
            Dim MS As New MemoryStream
            Dim Ret As String

            Dim XmlTextWriter As New Xml.XmlTextWriter(MS, Encoding.UTF8)
            ' PrettyPrint is shared, so changing it affects every caller. When on, it indents one
            ' tab (char 9) per level.
            If PrettyPrint Then
                XmlTextWriter.Formatting = Xml.Formatting.Indented
                XmlTextWriter.Indentation = 1
                XmlTextWriter.IndentChar = Convert.ToChar(9)
            End If
            XmlTextWriter.Namespaces = True
            Ser.Serialize(XmlTextWriter, Obj, GetNamespaces())
            ' GetBuffer returns the whole internal array, so only MS.Length bytes are decoded.
            Ret = Encoding.UTF8.GetString(MS.GetBuffer, 0, CInt(MS.Length))
            XmlTextWriter.Close()
            MS.Close()

            ' Convert.ToChar(60) is '<'. This cut drops the UTF-8 byte order mark that the writer
            ' puts ahead of the declaration, and anything else before the first tag.
            Ret = Ret.Substring(Ret.IndexOf(Convert.ToChar(60)))
            ' 62 is '>'; this trims anything after the last tag.
            Ret = Ret.Substring(0, Ret.LastIndexOf(Convert.ToChar(62)) + 1)
            Return Ret
        End Function

        Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
            ' Unlike ToXml, this passes no default namespace. Matching depends on the types' own
            ' XmlType and XmlRoot namespaces.
            Dim Ser As New XmlSerializer(ObjType)
            Dim StringRdr As New StringReader(Xml)
            Dim XmlRdr As New XmlTextReader(StringRdr)
            Dim Ret As Object = Ser.Deserialize(XmlRdr)
            XmlRdr.Close()
            StringRdr.Close()
            Return Ret
        End Function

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
