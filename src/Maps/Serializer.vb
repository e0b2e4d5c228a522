Namespace Maps

''' <summary>
''' Converts objects to and from XML text with XmlSerializer. ToXml writes UTF-8 into a memory
''' stream under TargetNamespace, using the prefixes from GetNamespaces and tab indentation when
''' PrettyPrint is set, then cuts the text down to the markup. FromXml reads such a string back into
''' an object of the given type. PrettyPrint is shared, so setting it affects every later ToXml
''' call.
''' </summary>
Public Class Serializer

    '''<summary>
    '''Gives the Assembly the Right Namespace for the Export of the XML data
    '''</summary>
    Public Shared ReadOnly Property TargetNamespace() As String
        Get
            Return "http://maps-schema.example/Maps.xsd"
        End Get
    End Property

    '''<summary>
    ''' configures the XmlSerializer namespaces for output.
    '''</summary>
    Public Shared Function GetNamespaces() As System.Xml.Serialization.XmlSerializerNamespaces
        Dim nspaces As New System.Xml.Serialization.XmlSerializerNamespaces
        ' The empty prefix maps to the same URI that TargetNamespace returns, so elements are
        ' written without a prefix. Changing one of the two means changing the other.
        nspaces.Add("", "http://maps-schema.example/Maps.xsd")
        nspaces.Add("xs", "http://www.w3.org/2001/XMLSchema")
        nspaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        Return nspaces
    End Function

    '''<summary>
    ''' given an object and type name, generates XML text out.
    '''</summary>
    Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
        Dim ser As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(ObjType, TargetNamespace)
        Dim msDoc As System.IO.MemoryStream = New System.IO.MemoryStream
        Dim xmlw As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(msDoc, System.Text.Encoding.UTF8)
        If PrettyPrint Then
            xmlw.Formatting = System.Xml.Formatting.Indented
            xmlw.Indentation = 1
            xmlw.IndentChar = System.Convert.ToChar(9)
        End If
        xmlw.Namespaces = True
        ser.Serialize(xmlw, Obj, GetNamespaces)
        ' GetBuffer returns the stream's whole internal array, which can be larger than the data,
        ' so decoding stops at the stream's Length.
        Dim xmlStr As String = System.Text.Encoding.UTF8.GetString(msDoc.GetBuffer(), 0, CInt(msDoc.Length))
        xmlw.Close()
        msDoc.Close()
        ' Character 60 is "<" and 62 is ">". Cutting at the first "<" drops anything in front of
        ' the markup, such as a decoded UTF-8 byte order mark, and cutting after the last ">"
        ' drops anything behind it. If the text has no "<", IndexOf returns -1 and Substring
        ' throws.
        xmlStr = xmlStr.Substring(xmlStr.IndexOf(System.Convert.ToChar(60)))
        xmlStr = xmlStr.Substring(0, (xmlStr.LastIndexOf(System.Convert.ToChar(62)) + 1))
        Return xmlStr
    End Function

    '''<summary>
    ''' given a string of XML and a type name, generates an object
    '''</summary>
    Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
        Dim ser As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(ObjType)
        Dim strReader As System.IO.StringReader = New System.IO.StringReader(Xml)
        Dim xmlr As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(strReader)
        ' With no resolver, external entities and DTD references in the input are not fetched.
        xmlr.XmlResolver = Nothing
        Dim obj As [Object] = ser.Deserialize(xmlr)
        xmlr.Close()
        strReader.Close()
        Return obj
    End Function

    ''' <summary>
    ''' Auto-implemented shared property that starts as False, so output is unindented until a
    ''' caller sets it.
    ''' </summary>
    Public Shared Property PrettyPrint() As Boolean

End Class

End Namespace
