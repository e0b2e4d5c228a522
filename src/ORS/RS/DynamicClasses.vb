Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ORS.RS
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class QualityOfPositionType
        
        ''' <summary>
        ''' Each optional child has two properties over one field: _X is serialized as is, and X is
        ''' ignored by the serializer and creates the value on first read. A field left Nothing
        ''' means the element is left out.
        ''' </summary>
        Private __HorizontalAcc As HorAccType
        
        Private __VerticalAcc As VerAccType
        
        Private __responseReq As QualityOfPositionTypeResponseReq
        
        Private __responseTimer As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("HorizontalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _HorizontalAcc() As HorAccType
            Get
                ' This returns the field unchanged, so the element is skipped while the field is
                ' Nothing.
                Return Me.__HorizontalAcc
            End Get
            Set
                Me.__HorizontalAcc = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is hidden from the serializer, and the first read stores a new, empty HorAccType in
        ''' the shared field. From then on _HorizontalAcc is non-Nothing and an empty HorizontalAcc
        ''' element is written. To test whether the element is present without creating it, read
        ''' _HorizontalAcc instead.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HorizontalAcc() As HorAccType
            Get
                If (Me.__HorizontalAcc Is Nothing) Then
                    Me.__HorizontalAcc = New HorAccType()
                End If
                Return Me.__HorizontalAcc
            End Get
            Set
                Me.__HorizontalAcc = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VerticalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _VerticalAcc() As VerAccType
            Get
                Return Me.__VerticalAcc
            End Get
            Set
                Me.__VerticalAcc = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this creates an empty VerAccType, which is then written as an empty VerticalAcc
        ''' element. Read _VerticalAcc to test for presence.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VerticalAcc() As VerAccType
            Get
                If (Me.__VerticalAcc Is Nothing) Then
                    Me.__VerticalAcc = New VerAccType()
                End If
                Return Me.__VerticalAcc
            End Get
            Set
                Me.__VerticalAcc = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property responseReq() As QualityOfPositionTypeResponseReq
            Get
                Return Me.__responseReq
            End Get
            Set
                Me.__responseReq = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property responseTimer() As String
            Get
                ' A string attribute left Nothing is omitted from the output, and it stays Nothing
                ' after FromXml when absent.
                Return Me.__responseTimer
            End Get
            Set
                Me.__responseTimer = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            ' The constructor runs before the serializer fills any member. So FromXml keeps
            ' Delay_Tol when the incoming attribute is absent, and a new instance sends Delay_Tol
            ' unless it is changed.
            Me.responseReq = QualityOfPositionTypeResponseReq.Delay_Tol
        End Sub
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Me.GetType is used rather than the declared type, so a derived instance is
                ' written with its own members.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As QualityOfPositionType
            ' Each class declares its own Shared, typed FromXml with Overloads, so the caller gets
            ' the concrete type without a cast.
            Return CType(Serializer.FromXml(Xml, GetType(QualityOfPositionType)),QualityOfPositionType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class HorAccType
        
        ''' <summary>
        ''' The element name follows the runtime type: an AngleType1 is written as Angle and a
        ''' DistanceType as Distance. Reading maps each name back to its type. Any other
        ''' AbstractMeasureType subtype is not mapped and cannot be written. This type has no lazy
        ''' wrapper, so Item and its element stay absent until set.
        ''' </summary>
        Private __Item As AbstractMeasureType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Angle", GetType(AngleType1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("Distance", GetType(DistanceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property Item() As AbstractMeasureType
            Get
                Return Me.__Item
            End Get
            Set
                Me.__Item = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As HorAccType
            Return CType(Serializer.FromXml(Xml, GetType(HorAccType)),HorAccType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class VerAccType
        
        Private __Distance As DistanceType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Distance() As DistanceType
            Get
                Return Me.__Distance
            End Get
            Set
                Me.__Distance = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this creates an empty DistanceType, which then appears as a Distance element.
        ''' Read _Distance to test for presence.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Distance() As DistanceType
            Get
                If (Me.__Distance Is Nothing) Then
                    Me.__Distance = New DistanceType()
                End If
                Return Me.__Distance
            End Get
            Set
                Me.__Distance = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As VerAccType
            Return CType(Serializer.FromXml(Xml, GetType(VerAccType)),VerAccType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POI", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class PointOfInterestType
        Inherits AbstractPOIType
        
        Private __POIAttributeList As POIAttributeListType
        
        ''' <summary>
        ''' Unlike the other children of this type, this element goes in the GML namespace, not xls.
        ''' </summary>
        Private __Point As PointType
        
        Private __Address As AddressType
        
        Private __ID As String
        
        Private __POIName As String
        
        Private __phoneNumber As String
        
        Private __description As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("POIAttributeList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _POIAttributeList() As POIAttributeListType
            Get
                Return Me.__POIAttributeList
            End Get
            Set
                Me.__POIAttributeList = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this creates an empty POIAttributeList element in the output. Read
        ''' _POIAttributeList to check for it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property POIAttributeList() As POIAttributeListType
            Get
                If (Me.__POIAttributeList Is Nothing) Then
                    Me.__POIAttributeList = New POIAttributeListType()
                End If
                Return Me.__POIAttributeList
            End Get
            Set
                Me.__POIAttributeList = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Point", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Point() As PointType
            Get
                Return Me.__Point
            End Get
            Set
                Me.__Point = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this creates an empty gml Point. Read _Point to check for it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Point() As PointType
            Get
                If (Me.__Point Is Nothing) Then
                    Me.__Point = New PointType()
                End If
                Return Me.__Point
            End Get
            Set
                Me.__Point = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Address() As AddressType
            Get
                Return Me.__Address
            End Get
            Set
                Me.__Address = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this creates an empty Address. Read _Address to check for it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Address() As AddressType
            Get
                If (Me.__Address Is Nothing) Then
                    Me.__Address = New AddressType()
                End If
                Return Me.__Address
            End Get
            Set
                Me.__Address = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ID() As String
            Get
                ' ID, POIName, phoneNumber and description are optional attributes. Each one is
                ' written only when it is not Nothing.
                Return Me.__ID
            End Get
            Set
                Me.__ID = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property POIName() As String
            Get
                Return Me.__POIName
            End Get
            Set
                Me.__POIName = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property phoneNumber() As String
            Get
                Return Me.__phoneNumber
            End Get
            Set
                Me.__phoneNumber = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property description() As String
            Get
                Return Me.__description
            End Get
            Set
                Me.__description = value
            End Set
        End Property
        
        ''' <summary>
        ''' This overrides the Xml of AbstractPOIType so that the runtime type is serialized.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As PointOfInterestType
            Return CType(Serializer.FromXml(Xml, GetType(PointOfInterestType)),PointOfInterestType)
        End Function
        
        ''' <summary>
        ''' The getter always returns the same namespace and schema location pair, so every output
        ''' carries it as xsi:schemaLocation. The empty setter discards any value, including one
        ''' read from incoming XML. It exists because XmlSerializer only handles read/write
        ''' properties, and dropping it would drop the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overrides Property schemaLocation() As String
            Get
                ' The literal is split over two lines only to wrap. The two pieces join into one
                ' file name ending in .xsd, and a single space separates the namespace from its
                ' location.
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIAttributeList", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class POIAttributeListType
        
        Private __ReferenceSystem As AbstractNamedReferenceSystemCollection
        
        ''' <summary>
        ''' Here the POIInfo items sit inside one POIInfoList wrapper element. POIInfoListType
        ''' writes the same items with no wrapper, so the two shapes do not read each other's XML.
        ''' </summary>
        Private __POIInfoList As POIInfoTypeCollection
        
        ''' <summary>
        ''' This is written as one ReferenceSystem wrapper whose children are all named
        ''' _NamedReferenceSystem. A derived item carries an xsi:type, unlike ReferenceSystemType,
        ''' where each subtype gets its own SIC, NAICS or NACE element name.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("_NamedReferenceSystem", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute("ReferenceSystem")>  _
        Public Property _ReferenceSystem() As AbstractNamedReferenceSystem()
            Get
                ' The serializer works on the array form. Each get goes through ToArray and each
                ' set stores the result of FromArray. To add or remove entries, use
                ' ReferenceSystem rather than the array.
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__ReferenceSystem)
            End Get
            Set
                Me.__ReferenceSystem = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property
        
        ''' <summary>
        ''' After the first read the field is non-Nothing. From then on _ReferenceSystem hands
        ''' ToArray a collection even when it holds no entries.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReferenceSystem() As AbstractNamedReferenceSystemCollection
            Get
                If (Me.__ReferenceSystem Is Nothing) Then
                    Me.__ReferenceSystem = New AbstractNamedReferenceSystemCollection()
                End If
                Return Me.__ReferenceSystem
            End Get
            Set
                Me.__ReferenceSystem = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("POIInfo", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute("POIInfoList")>  _
        Public Property _POIInfoList() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfoList)
            End Get
            Set
                Me.__POIInfoList = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property POIInfoList() As POIInfoTypeCollection
            Get
                If (Me.__POIInfoList Is Nothing) Then
                    Me.__POIInfoList = New POIInfoTypeCollection()
                End If
                Return Me.__POIInfoList
            End Get
            Set
                Me.__POIInfoList = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIAttributeListType
            Return CType(Serializer.FromXml(Xml, GetType(POIAttributeListType)),POIAttributeListType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIInfoList", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class POIInfoListType
        
        ''' <summary>
        ''' XmlElement on an array writes each POIInfo directly under this root, with no wrapping
        ''' element. An empty collection yields no children at all.
        ''' </summary>
        Private __POIInfo As POIInfoTypeCollection
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("POIInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _POIInfo() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfo)
            End Get
            Set
                Me.__POIInfo = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property POIInfo() As POIInfoTypeCollection
            Get
                If (Me.__POIInfo Is Nothing) Then
                    Me.__POIInfo = New POIInfoTypeCollection()
                End If
                Return Me.__POIInfo
            End Get
            Set
                Me.__POIInfo = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIInfoListType
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoListType)),POIInfoListType)
        End Function
        
        ''' <summary>
        ''' As in PointOfInterestType, this is a fixed xsi:schemaLocation, and the setter ignores
        ''' what it is given.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIInfo", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class POIInfoType
        
        ''' <summary>
        ''' POIInfoType is a name and value pair written as two attributes of one POIInfo element.
        ''' </summary>
        Private __name As String
        
        Private __value As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property name() As String
            Get
                Return Me.__name
            End Get
            Set
                Me.__name = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property value() As String
            Get
                Return Me.__value
            End Get
            Set
                ' Inside Set, value names the implicit setter parameter, which shadows this
                ' property, so the line stores the incoming value.
                Me.__value = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIInfoType
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoType)),POIInfoType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("ReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class ReferenceSystemType
        
        ''' <summary>
        ''' The items are written one after another with no wrapper, each named by its runtime type:
        ''' SICType as SIC, NAICSType as NAICS, NACEType as NACE. A subtype not listed here cannot
        ''' be written.
        ''' </summary>
        Private __Items As AbstractNamedReferenceSystemCollection
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SIC", GetType(SICType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("NAICS", GetType(NAICSType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("NACE", GetType(NACEType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Items() As AbstractNamedReferenceSystem()
            Get
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__Items)
            End Get
            Set
                Me.__Items = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Items() As AbstractNamedReferenceSystemCollection
            Get
                ' After the first read, _Items serializes this collection even when it is empty.
                If (Me.__Items Is Nothing) Then
                    Me.__Items = New AbstractNamedReferenceSystemCollection()
                End If
                Return Me.__Items
            End Get
            Set
                Me.__Items = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReferenceSystemType
            Return CType(Serializer.FromXml(Xml, GetType(ReferenceSystemType)),ReferenceSystemType)
        End Function
        
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_NamedReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NAICSType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SICType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NACEType))>  _
    Partial Public MustInherit Class AbstractNamedReferenceSystem
        
        ''' <summary>
        ''' The three XmlInclude entries let the serializer accept these subtypes wherever this base
        ''' type is declared. A new subtype has to be added there and also to the element lists that
        ''' choose names by type.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystem
            Return CType(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystem)),AbstractNamedReferenceSystem)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("NAICS", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
    Partial Public Class NAICSType
        Inherits AbstractNamedReferenceSystem
        
        ''' <summary>
        ''' NAICSType is made of attributes only. Any of type, subType or category left Nothing is
        ''' not written.
        ''' </summary>
        Private __type As String
        
        Private __subType As String
        
        Private __category As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.__type
            End Get
            Set
                Me.__type = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property subType() As String
            Get
                Return Me.__subType
            End Get
            Set
                Me.__subType = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property category() As String
            Get
                Return Me.__category
            End Get
            Set
                Me.__category = value
            End Set
        End Property
        
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As NAICSType
            Return CType(Serializer.FromXml(Xml, GetType(NAICSType)),NAICSType)
        End Function
        
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("SIC", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SICType
        Inherits AbstractNamedReferenceSystem
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As String
            Get
                Return Me.__type
            End Get
            Set
                Me.__type = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property subType() As String
            Get
                Return Me.__subType
            End Get
            Set
                Me.__subType = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property category() As String
            Get
                Return Me.__category
            End Get
            Set
                Me.__category = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property code() As String
            Get
                Return Me.__code
            End Get
            Set
                Me.__code = value
            End Set
        End Property
        
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As SICType
            Return CType(Serializer.FromXml(Xml, GetType(SICType)),SICType)
        End Function
        
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("NACE", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class NACEType
        Inherits AbstractNamedReferenceSystem
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property division() As String
            Get
                Return Me.__division
            End Get
            Set
                Me.__division = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property group() As String
            Get
                Return Me.__group
            End Get
            Set
                Me.__group = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [class]() As String
            Get
                Return Me.__class
            End Get
            Set
                Me.__class = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property description() As String
            Get
                Return Me.__description
            End Get
            Set
                Me.__description = value
            End Set
        End Property
        
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As NACEType
            Return CType(Serializer.FromXml(Xml, GetType(NACEType)),NACEType)
        End Function
        
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType))>  _
    Partial Public MustInherit Class AbstractAddressType
        Inherits AbstractLocationType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property addressee() As String
            Get
                Return Me.__addressee
            End Get
            Set
                Me.__addressee = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property countryCode() As String
            Get
                Return Me.__countryCode
            End Get
            Set
                Me.__countryCode = value
            End Set
        End Property
        
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractAddressType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractAddressType)),AbstractAddressType)
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("StreetAddress", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
    Partial Public Class StreetAddressType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("_StreetLocation", GetType(AbstractStreetLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("Building", GetType(BuildingLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property Item() As AbstractStreetLocatorType
            Get
                Return Me.__Item
            End Get
            Set
                Me.__Item = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Street", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Street() As StreetNameType()
            Get
                Return StreetNameTypeCollection.ToArray(Me.__Street)
            End Get
            Set
                Me.__Street = StreetNameTypeCollection.FromArray(value)
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Street() As StreetNameTypeCollection
            Get
                ' After the first read, _Street serializes this collection even when it is empty.
                If (Me.__Street Is Nothing) Then
                    Me.__Street = New StreetNameTypeCollection()
                End If
                Return Me.__Street
            End Get
            Set
                Me.__Street = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As StreetAddressType
            Return CType(Serializer.FromXml(Xml, GetType(StreetAddressType)),StreetAddressType)
        End Function
        
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xs"& _ 
                    "d"
            End Get
            Set
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_StreetLocation", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingLocatorType))>  _
    Partial Public MustInherit Class AbstractStreetLocatorType
        
        ''' <summary>
        ''' The XmlInclude on BuildingLocatorType lets the serializer recognise that subtype where
        ''' this base is declared.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractStreetLocatorType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractStreetLocatorType)),AbstractStreetLocatorType)
        End Function
    End Class
End Namespace
