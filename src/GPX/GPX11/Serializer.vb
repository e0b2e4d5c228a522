Imports System

Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11


Public Class Serializer

   ' Methods
   Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
      Dim objSerializer As XmlSerializer = New XmlSerializer(ObjType, Serializer.TargetNamespace)
      Dim tr As New IO.StringReader(Xml)
      Dim xmltr As New XmlTextReader(tr)
      Dim obj As Object = objSerializer.Deserialize(xmltr)
      xmltr.Close()
      tr.Close()
      Return obj
   End Function

   Public Shared Function GetNamespaces() As XmlSerializerNamespaces
      Dim ns As New XmlSerializerNamespaces
      ' The GPX namespace is the default, so elements are written without a prefix.
      ns.Add("", Serializer.TargetNamespace)
      ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")
      ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
      Return ns
   End Function

   Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
      Dim objSerializer As XmlSerializer = New XmlSerializer(ObjType, Serializer.TargetNamespace)
      Dim ms As New IO.MemoryStream
      Dim xmlw As New XmlTextWriter(ms, System.Text.Encoding.UTF8)
      ' PrettyPrint is shared, so setting it changes the output of every later ToXml call. It
      ' indents one tab per level.
      If Serializer.PrettyPrint Then
         xmlw.Formatting = System.Xml.Formatting.Indented
         xmlw.Indentation = 1
         xmlw.IndentChar = Convert.ToChar(9)
      End If
      xmlw.Namespaces = True
      objSerializer.Serialize(xmlw, Obj, Serializer.GetNamespaces)
      ' This must run before Close, which closes the stream and makes Length throw. Length bounds
      ' the read because GetBuffer can be longer than the written data.
      Dim Xml As String = System.Text.Encoding.UTF8.GetString(ms.GetBuffer, 0, CInt(ms.Length))
      xmlw.Close()
      ms.Close()
      ' Drops everything before the first '<' (60), such as the UTF-8 byte order mark the writer
      ' emits.
      Xml = Xml.Substring(Xml.IndexOf(Convert.ToChar(60)))
      ' Drops anything after the last '>' (62), such as trailing whitespace.
      Xml = Xml.Substring(0, (Xml.LastIndexOf(Convert.ToChar(62)) + 1))
      Return Xml
   End Function

   ' Properties
   Public Shared Property PrettyPrint() As Boolean
      Get
         Return Serializer.__PrettyPrint
      End Get
      Set(ByVal Value As Boolean)
         Serializer.__PrettyPrint = Value
      End Set
   End Property

   Public Shared ReadOnly Property TargetNamespace() As String
      Get
         Return "http://www.topografix.com/GPX/1/1"
      End Get
   End Property


   ' Fields
   Private Shared __PrettyPrint As Boolean
End Class
End Namespace
