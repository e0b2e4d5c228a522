Imports System.Xml.Serialization


Namespace GPX.GPX11
'************************************************************************************************
    <Serializable(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     Diagnostics.DebuggerStepThrough()>  _
    Public Class metadataType
    '************************************************************************************************
        Private __name As String
        ''' <summary>
        ''' Each reference member has two accessors. The underscore accessor is the one the
        ''' serializer uses, and it keeps Nothing so that absent elements stay absent. The XmlIgnore
        ''' accessor is for code and creates the value on first read.
        ''' </summary>
        Private __desc As String
        Private __author As personType
        Private __copyright As copyrightType
        Private __link As linkTypeCollection
        Private __time As Date
        Private __timeSpecified As Boolean
        Private __keywords As String
        Private __bounds As boundsType
        Private __extensions As extensionsType

        Public Property name() As String
            Get
                Return __name
            End Get
            Set(ByVal Value As String)
                __name = Value
            End Set
        End Property

        Public Property desc() As String
            Get
                Return __desc
            End Get
            Set(ByVal Value As String)
                __desc = Value
            End Set
        End Property

        ''' <summary>
        ''' The serializer reads and writes through this raw accessor. It returns Nothing when no
        ''' author was set or read, and a Nothing member is left out of the output instead of
        ''' producing an empty author element.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("author", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _author() As personType
            Get
                Return __author
            End Get
            Set(ByVal Value As personType)
                __author = Value
            End Set
        End Property

        ''' <summary>
        ''' Code-facing accessor that creates an empty personType on first read, so callers never
        ''' get Nothing. Reading it has a side effect. Once it is created, _author is no longer
        ''' Nothing, and an author element is written on the next serialization even if no field was
        ''' filled in.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property author() As personType
            Get
                If __author Is Nothing Then
                    __author = New personType
                End If
                Return __author
            End Get
            Set(ByVal Value As personType)
                __author = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("copyright", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _copyright() As copyrightType
            Get
                Return __copyright
            End Get
            Set(ByVal Value As copyrightType)
                __copyright = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property copyright() As copyrightType
            Get
                If __copyright Is Nothing Then
                    __copyright = New copyrightType
                End If
                Return __copyright
            End Get
            Set(ByVal Value As copyrightType)
                __copyright = Value
            End Set
        End Property

        ''' <summary>
        ''' Array view used by the serializer. The link property exposes the same list to code as a
        ''' linkTypeCollection. Assigning this property replaces __link with a collection built from
        ''' the array.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("link", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _link() As linkType()
            Get
                Return linkTypeCollection.ToArray(__link)
            End Get
            Set(ByVal Value As linkType())
                __link = linkTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Returns an empty collection instead of Nothing. Deserialization fills the list through
        ''' _link, which reassigns __link. A collection reference taken earlier may no longer be the
        ''' one that is stored, so read link again afterwards.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property link() As linkTypeCollection
            Get
                If __link Is Nothing Then
                    __link = New linkTypeCollection
                End If
                Return __link
            End Get
            Set(ByVal Value As linkTypeCollection)
                __link = Value
            End Set
        End Property

        ''' <summary>
        ''' Date is a value type, so an unset time holds the default Date instead of Nothing.
        ''' timeSpecified, not the value, tells whether a time is present.
        ''' </summary>
        Public Property time() As Date
            Get
                Return __time
            End Get
            Set(ByVal Value As Date)
                __time = Value
                ' Setting time also marks it as present. Under the XmlSerializer Specified
                ' convention, time is written only while timeSpecified is True. Without this line,
                ' a Date assigned by code would be dropped from the output.
                timeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Set this to False after assigning time to suppress the element. While it is False, time
        ''' is left out of the XML whatever it holds.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSpecified() As Boolean
            Get
                Return Me.__timeSpecified
            End Get
            Set(ByVal Value As Boolean)
                __timeSpecified = Value
            End Set
        End Property

        Public Property keywords() As String
            Get
                Return __keywords
            End Get
            Set(ByVal Value As String)
                __keywords = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("bounds", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _bounds() As boundsType
            Get
                Return __bounds
            End Get
            Set(ByVal Value As boundsType)
                __bounds = Value
            End Set
        End Property

        ''' <summary>
        ''' Lazy like author, but boundsType holds four Decimal attributes that are always written.
        ''' Reading bounds on metadata that had none and then serializing produces a bounds element
        ''' with minlat, minlon, maxlat and maxlon all equal to 0.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bounds() As boundsType
            Get
                If __bounds Is Nothing Then
                    __bounds = New boundsType
                End If
                Return __bounds
            End Get
            Set(ByVal Value As boundsType)
                __bounds = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("extensions", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _extensions() As extensionsType
            Get
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy pattern. Reading extensions on metadata that had none leaves an empty
        ''' extensions element in the next output.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If __extensions Is Nothing Then
                    __extensions = New extensionsType
                End If
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Uses the runtime type, so a derived class is serialized with its own members
                ' instead of as metadataType.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Always requests metadataType, whatever type the caller expects.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As metadataType
            Dim _result as metadataType
            _result = Serializer.FromXml(Xml, GetType(metadataType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class rteType
    '************************************************************************************************
        Private __name As String
        ''' <summary>
        ''' Same two-accessor pattern as metadataType. Plain String members are written only when
        ''' not Nothing.
        ''' </summary>
        Private __cmt As String
        Private __desc As String
        Private __src As String
        Private __link As linkTypeCollection
        Private __number As String
        Private __type As String
        Private __extensions As extensionsType
        Private __rtept As wptTypeCollection

        Public Property name() As String
            Get
                Return __name
            End Get
            Set(ByVal Value As String)
                __name = Value
            End Set
        End Property

        Public Property cmt() As String
            Get
                Return __cmt
            End Get
            Set(ByVal Value As String)
                __cmt = Value
            End Set
        End Property

        Public Property desc() As String
            Get
                Return __desc
            End Get
            Set(ByVal Value As String)
                __desc = Value
            End Set
        End Property

        Public Property src() As String
            Get
                Return __src
            End Get
            Set(ByVal Value As String)
                __src = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("link", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _link() As linkType()
            Get
                Return linkTypeCollection.ToArray(__link)
            End Get
            Set(ByVal Value As linkType())
                __link = linkTypeCollection.FromArray(Value)
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property link() As linkTypeCollection
            Get
                If __link Is Nothing Then
                    __link = New linkTypeCollection
                End If
                Return __link
            End Get
            Set(ByVal Value As linkTypeCollection)
                __link = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as String because nonNegativeInteger has no upper bound. A value such as 9999999999
        ''' is larger than Int32 allows and would not fit an Integer field.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property number() As String
            Get
                Return __number
            End Get
            Set(ByVal Value As String)
                __number = Value
            End Set
        End Property

        Public Property type() As String
            Get
                Return __type
            End Get
            Set(ByVal Value As String)
                __type = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("extensions", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _extensions() As extensionsType
            Get
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If __extensions Is Nothing Then
                    __extensions = New extensionsType
                End If
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        ''' <summary>
        ''' Route points are written in collection order, and order is what defines the route.
        ''' Inserting or reordering entries changes the path.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("rtept", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _rtept() As wptType()
            Get
                Return wptTypeCollection.ToArray(__rtept)
            End Get
            Set(ByVal Value As wptType())
                __rtept = wptTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Returns an empty collection instead of Nothing. A route whose points were only read
        ''' through this getter serializes with no rtept elements.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property rtept() As wptTypeCollection
            Get
                If __rtept Is Nothing Then
                    __rtept = New wptTypeCollection
                End If
                Return __rtept
            End Get
            Set(ByVal Value As wptTypeCollection)
                __rtept = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As rteType
            Dim _result as rteType
            _result = Serializer.FromXml(Xml, GetType(rteType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class trkType
    '************************************************************************************************
        Private __name As String
        ''' <summary>
        ''' Same two-accessor pattern as rteType. Here the child list holds segments instead of
        ''' points.
        ''' </summary>
        Private __cmt As String
        Private __desc As String
        Private __src As String
        Private __link As linkTypeCollection
        Private __number As String
        Private __type As String
        Private __extensions As extensionsType
        Private __trkseg As trksegTypeCollection

        Public Property name() As String
            Get
                Return __name
            End Get
            Set(ByVal Value As String)
                __name = Value
            End Set
        End Property

        Public Property cmt() As String
            Get
                Return __cmt
            End Get
            Set(ByVal Value As String)
                __cmt = Value
            End Set
        End Property

        Public Property desc() As String
            Get
                Return __desc
            End Get
            Set(ByVal Value As String)
                __desc = Value
            End Set
        End Property

        Public Property src() As String
            Get
                Return __src
            End Get
            Set(ByVal Value As String)
                __src = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("link", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _link() As linkType()
            Get
                Return linkTypeCollection.ToArray(__link)
            End Get
            Set(ByVal Value As linkType())
                __link = linkTypeCollection.FromArray(Value)
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property link() As linkTypeCollection
            Get
                If __link Is Nothing Then
                    __link = New linkTypeCollection
                End If
                Return __link
            End Get
            Set(ByVal Value As linkTypeCollection)
                __link = Value
            End Set
        End Property

        ''' <summary>
        ''' String for the same reason as rteType.number: nonNegativeInteger is unbounded.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property number() As String
            Get
                Return __number
            End Get
            Set(ByVal Value As String)
                __number = Value
            End Set
        End Property

        Public Property type() As String
            Get
                Return __type
            End Get
            Set(ByVal Value As String)
                __type = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("extensions", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _extensions() As extensionsType
            Get
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If __extensions Is Nothing Then
                    __extensions = New extensionsType
                End If
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        ''' <summary>
        ''' One track can hold several segments, each a separate trkseg element. Points are not
        ''' joined across segments.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("trkseg", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _trkseg() As trksegType()
            Get
                Return trksegTypeCollection.ToArray(__trkseg)
            End Get
            Set(ByVal Value As trksegType())
                __trkseg = trksegTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Empty collection on first read. New segments must be added here or assigned through
        ''' _trkseg.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trkseg() As trksegTypeCollection
            Get
                If __trkseg Is Nothing Then
                    __trkseg = New trksegTypeCollection
                End If
                Return __trkseg
            End Get
            Set(ByVal Value As trksegTypeCollection)
                __trkseg = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As trkType
            Dim _result as trkType
            _result = Serializer.FromXml(Xml, GetType(trkType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class extensionsType
    '************************************************************************************************
        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As extensionsType
            Dim _result as extensionsType
            _result = Serializer.FromXml(Xml, GetType(extensionsType))
            Return _result
        End Function

        ''' <summary>
        ''' Storage for the wildcard content. It stays Nothing until Any or _Any sets it.
        ''' </summary>
        Private __Any As XmlElementCollection

        ''' <summary>
        ''' XmlAnyElement collects every child element not mapped to another member. Extension
        ''' elements from other namespaces are therefore kept on read and written back on output
        ''' instead of being dropped.
        ''' </summary>
        <Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property _Any() As Xml.XmlElement()
            Get
                Return XmlElementCollection.ToArray(__Any)
            End Get
            Set(ByVal Value As Xml.XmlElement())
                __Any = XmlElementCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Returns an empty collection instead of Nothing. Once it is created, the owning object
        ''' writes an extensions element even if nothing was added.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Any() As XmlElementCollection
            Get
                If __Any Is Nothing Then
                    __Any = New XmlElementCollection
                End If
                Return __Any
            End Get
            Set(ByVal Value As XmlElementCollection)
                __Any = Value
            End Set
        End Property

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class trksegType
    '************************************************************************************************
        Private __trkpt As wptTypeCollection
        Private __extensions As extensionsType

        ''' <summary>
        ''' Points of one segment, written in collection order. Reading fills them in the order they
        ''' appear in the XML.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("trkpt", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _trkpt() As wptType()
            Get
                Return wptTypeCollection.ToArray(__trkpt)
            End Get
            Set(ByVal Value As wptType())
                __trkpt = wptTypeCollection.FromArray(Value)
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trkpt() As wptTypeCollection
            Get
                If __trkpt Is Nothing Then
                    __trkpt = New wptTypeCollection
                End If
                Return __trkpt
            End Get
            Set(ByVal Value As wptTypeCollection)
                __trkpt = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("extensions", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _extensions() As extensionsType
            Get
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If __extensions Is Nothing Then
                    __extensions = New extensionsType
                End If
                Return __extensions
            End Get
            Set(ByVal Value As extensionsType)
                __extensions = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As trksegType
            Dim _result as trksegType
            _result = Serializer.FromXml(Xml, GetType(trksegType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class copyrightType
    '************************************************************************************************
        Private __year As String
        Private __license As String
        Private __author As String

        ''' <summary>
        ''' gYear is kept as String, so the year text is written exactly as stored, with no
        ''' conversion to Date.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute(DataType:="gYear", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property year() As String
            Get
                Return __year
            End Get
            Set(ByVal Value As String)
                __year = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as element text with schema type anyURI. Only the string itself is stored.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute(DataType:="anyURI", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property license() As String
            Get
                Return __license
            End Get
            Set(ByVal Value As String)
                __license = Value
            End Set
        End Property

        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property author() As String
            Get
                Return __author
            End Get
            Set(ByVal Value As String)
                __author = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As copyrightType
            Dim _result as copyrightType
            _result = Serializer.FromXml(Xml, GetType(copyrightType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class linkType
    '************************************************************************************************
        Private __text As String
        Private __type As String
        Private __href As String

        Public Property text() As String
            Get
                Return __text
            End Get
            Set(ByVal Value As String)
                __text = Value
            End Set
        End Property

        Public Property type() As String
            Get
                Return __type
            End Get
            Set(ByVal Value As String)
                __type = Value
            End Set
        End Property

        ''' <summary>
        ''' href is an attribute, while text and type are child elements of the link element.
        ''' </summary>
        <Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property href() As String
            Get
                Return __href
            End Get
            Set(ByVal Value As String)
                __href = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As linkType
            Dim _result as linkType
            _result = Serializer.FromXml(Xml, GetType(linkType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class emailType
    '************************************************************************************************
        Private __id As String
        Private __domain As String

        ''' <summary>
        ''' The address is split into two attributes. A full email address is id and domain joined
        ''' by "@".
        ''' </summary>
        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property id() As String
            Get
                Return __id
            End Get
            Set(ByVal Value As String)
                __id = Value
            End Set
        End Property

        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property domain() As String
            Get
                Return __domain
            End Get
            Set(ByVal Value As String)
                __domain = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As emailType
            Dim _result as emailType
            _result = Serializer.FromXml(Xml, GetType(emailType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class personType
    '************************************************************************************************
        Private __name As String
        Private __email As emailType
        Private __link As linkType

        Public Property name() As String
            Get
                Return __name
            End Get
            Set(ByVal Value As String)
                __name = Value
            End Set
        End Property

        <Xml.Serialization.XmlElementAttribute("email", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _email() As emailType
            Get
                Return __email
            End Get
            Set(ByVal Value As emailType)
                __email = Value
            End Set
        End Property

        ''' <summary>
        ''' Lazy like metadataType.author. Reading email creates an emailType, and an email element
        ''' with no attributes set can then appear in the output.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property email() As emailType
            Get
                If __email Is Nothing Then
                    __email = New emailType
                End If
                Return __email
            End Get
            Set(ByVal Value As emailType)
                __email = Value
            End Set
        End Property

        ''' <summary>
        ''' A person holds a single link, not a collection like metadataType.link.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("link", Form:=Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _link() As linkType
            Get
                Return __link
            End Get
            Set(ByVal Value As linkType)
                __link = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading link creates a linkType. Its href is then Nothing unless it is assigned.
        ''' </summary>
        <Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property link() As linkType
            Get
                If __link Is Nothing Then
                    __link = New linkType
                End If
                Return __link
            End Get
            Set(ByVal Value As linkType)
                __link = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As personType
            Dim _result as personType
            _result = Serializer.FromXml(Xml, GetType(personType))
            Return _result
        End Function

    End Class


'************************************************************************************************
    <Serializable(),  _
     Diagnostics.DebuggerStepThrough(),  _
     ComponentModel.DesignerCategoryAttribute("code"),  _
     CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")>  _
    Public Class boundsType
    '************************************************************************************************
        Private __minlat As Decimal
        ''' <summary>
        ''' All four bounds are value types and default to 0. There is no marker for an unset bound.
        ''' </summary>
        Private __minlon As Decimal
        Private __maxlat As Decimal
        Private __maxlon As Decimal

        ''' <summary>
        ''' Decimal stores coordinates in base ten, so a value such as 52.123456 is written back
        ''' with the same digits it was read with.
        ''' </summary>
        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property minlat() As Decimal
            Get
                Return __minlat
            End Get
            Set(ByVal Value As Decimal)
                __minlat = Value
            End Set
        End Property

        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property minlon() As Decimal
            Get
                Return __minlon
            End Get
            Set(ByVal Value As Decimal)
                __minlon = Value
            End Set
        End Property

        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property maxlat() As Decimal
            Get
                Return __maxlat
            End Get
            Set(ByVal Value As Decimal)
                __maxlat = Value
            End Set
        End Property

        <Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property maxlon() As Decimal
            Get
                Return __maxlon
            End Get
            Set(ByVal Value As Decimal)
                __maxlon = Value
            End Set
        End Property

        ' -- Methods and functions --
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As boundsType
            Dim _result as boundsType
            _result = Serializer.FromXml(Xml, GetType(boundsType))
            Return _result
        End Function

    End Class

'************************************************************************************************
End Namespace
