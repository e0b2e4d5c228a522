Namespace ORS.LUS
''' <summary>
''' Envelope held as a list of positions. Its XML type is in the GML namespace, but when serialized
''' as a root it is written as BoundingBox in the xls namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
 System.Xml.Serialization.XmlRootAttribute("BoundingBox", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
Public Class EnvelopeType
    Inherits AbstractGeometryType


    Private __pos As DirectPositionTypeCollection


    ''' <summary>
    ''' Each stored position becomes one pos element in collection order, so positions added first
    ''' and second are written first and second. The number of positions is not checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _pos() As DirectPositionType()
        Get
            Return DirectPositionTypeCollection.ToArray(__pos)
        End Get
        Set(ByVal value As DirectPositionType())
            Me.__pos = DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property

    ''' <summary>
    ''' Creates the collection on first read, so positions can be added directly with pos.Add.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionTypeCollection
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionTypeCollection
            End If
            Return Me.__pos
        End Get
        Set(ByVal value As DirectPositionTypeCollection)
            Me.__pos = value
        End Set
    End Property


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As EnvelopeType
        Return CType(Serializer.FromXml(Xml, GetType(EnvelopeType)), EnvelopeType)
    End Function
End Class
End Namespace
