Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO

Namespace ORS.RS

    Public Class Serializer

        Public Shared Shadows ReadOnly Property TargetNamespace() As String
            Get
                Return "http://www.opengis.net/xls"
            End Get
        End Property

        Public Shared Function GetNamespaces() As XmlSerializerNamespaces
            Dim sn As New XmlSerializerNamespaces
            sn.Add("xls", "http://www.opengis.net/xls")
            sn.Add("gml", "http://www.opengis.net/gml")
            sn.Add("", "http://www.w3.org/2001/XMLSchema")
            sn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            Return sn
        End Function

        Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
            Dim xmlser As XmlSerializer = New XmlSerializer(ObjType, TargetNamespace)
            Dim strm As MemoryStream = New MemoryStream
            ' Encoding.UTF8 makes the writer emit a byte-order mark, which GetString turns into a
            ' leading character. The Substring from the first '<' removes that character and keeps
            ' the XML declaration.
            Dim xmlw As XmlTextWriter = New XmlTextWriter(strm, System.Text.Encoding.UTF8)
            If Serializer.PrettyPrint Then
                xmlw.Formatting = Formatting.Indented
                xmlw.Indentation = 1
                xmlw.IndentChar = Convert.ToChar(9)
            End If
            xmlw.Namespaces = True
            xmlser.Serialize(xmlw, Obj, GetNamespaces)
            ' GetBuffer returns the whole internal array, which is usually longer than the data
            ' written. Length bounds the decode.
            Dim str As String = System.Text.Encoding.UTF8.GetString(strm.GetBuffer, 0, CInt(strm.Length))
            xmlw.Close()
            strm.Close()

            ' correct the begin and string as needed..
            str = str.Substring(str.IndexOf(Convert.ToChar(60)))
            ' Drops anything after the last '>'.
            str = str.Substring(0, str.LastIndexOf(Convert.ToChar(62)) + 1)
            Return str
        End Function

        Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
            Dim xmlser As XmlSerializer = New XmlSerializer(ObjType)
            Dim read1 As StringReader = New StringReader(Xml)
            Dim Xmlr As XmlTextReader = New XmlTextReader(read1)
            ' No external DTDs or entities are fetched while reading a reply.
            Xmlr.XmlResolver = Nothing
            Dim RetObj As Object = xmlser.Deserialize(Xmlr)
            Xmlr.Close()
            read1.Close()
            Return RetObj
        End Function

        ''' <summary>
        ''' Shared, so one setting applies to every ToXml call in the process.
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
