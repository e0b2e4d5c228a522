Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Collections.Generic
Imports System.Xml
Imports System.Collections.Specialized


Namespace ORS.RS

    ''' <summary>
    ''' Typed list of DirectPositionType built on CollectionBase. Every member casts to and from the
    ''' untyped List, and the shared ToArray and FromArray functions convert between this collection
    ''' and the plain arrays that the XML serializer reads and writes through the underscored
    ''' properties of the request classes.
    ''' </summary>
    Public Class DirectPositionTypeCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Valid indexes run from 0 to Count minus 1; any other index raises
        ''' ArgumentOutOfRangeException from the underlying list. The getter only casts, so a stored
        ''' Nothing comes back as Nothing.
        ''' </summary>
        Public Overridable Default Property Item(ByVal index As Int32) As DirectPositionType
            Get
                Return CType(Me.List(index), DirectPositionType)
            End Get
            Set(ByVal value As DirectPositionType)
                Me.List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing collection gives Nothing, so a serializer-facing getter backed by an unset
        ''' field returns no array and no elements are written. Otherwise InnerList.ToArray copies
        ''' the items into a new array, so editing the result leaves the collection unchanged.
        ''' </summary>
        Public Shared Function ToArray( _
           ByVal DirectPositionTypeCollection As DirectPositionTypeCollection) _
           As DirectPositionType()
            If DirectPositionTypeCollection Is Nothing Then Return Nothing
            Return CType(DirectPositionTypeCollection.InnerList.ToArray(GetType(DirectPositionType)), DirectPositionType())
        End Function

        ''' <summary>
        ''' Unlike ToArray, a Nothing array yields an empty collection rather than Nothing, so
        ''' ToArray(FromArray(Nothing)) gives a zero-length array. Items, including Nothing entries,
        ''' are added in array order.
        ''' </summary>
        Public Shared Function FromArray( _
           ByVal Array() As DirectPositionType) _
           As DirectPositionTypeCollection
            Dim Collection As New DirectPositionTypeCollection()
            If Array Is Nothing Then Return Collection
            Dim Index As Int32
            ' GetLength(0) is the array length: for a three-element array the loop adds indexes 0,
            ' 1 and 2 in that order.
            For Index = 0 To Array.GetLength(0) - 1
                Collection.Add(Array(Index))
            Next
            Return Collection
        End Function

        Public Overridable Function Add( _
           ByVal DirectPositionType As DirectPositionType _
        ) As System.Int32
            ' Returns the zero-based position of the new item, which equals Count before the call.
            Return Me.List.Add(DirectPositionType)
        End Function

        ''' <summary>
        ''' The source must not be Nothing, because its enumerator is fetched at once. It also must
        ''' not be this same collection: adding to the list being enumerated makes the next MoveNext
        ''' throw InvalidOperationException.
        ''' </summary>
        Public Overridable Sub AddRange( _
           ByVal DirectPositionTypeCollection As DirectPositionTypeCollection)
            Dim Enumerator As System.Collections.IEnumerator = _
               DirectPositionTypeCollection.GetEnumerator()
            While Enumerator.MoveNext()
                ' Items go to the end in source order, and duplicates are kept.
                Me.List.Add(CType( _
                   Enumerator.Current, DirectPositionType))
            End While
        End Sub

        Public Overridable Function Contains( _
           ByVal DirectPositionType As DirectPositionType) _
           As Boolean
            ' Matching uses the item's Equals, so this is a reference match unless
            ' DirectPositionType overrides Equals.
            Return Me.List.Contains(DirectPositionType)
        End Function

        Public Overridable Sub Remove( _
           ByVal DirectPositionType As DirectPositionType)
            ' Only the first match is removed; an item that is not present is ignored without
            ' error.
            Me.List.Remove(DirectPositionType)
        End Sub

        Public Overridable Sub Insert( _
           ByVal index As Int32, _
           ByVal DirectPositionType As DirectPositionType)
            ' An index equal to Count appends. Later items each move up by one place.
            Me.List.Insert(index, DirectPositionType)
        End Sub

        Public Overridable Function IndexOf( _
           ByVal DirectPositionType As DirectPositionType) _
           As Int32
            ' Returns -1 when the item is absent, otherwise the first matching position.
            Return Me.List.IndexOf(DirectPositionType)
        End Function

        ''' <summary>
        ''' Declared without Overrides, so it hides CollectionBase.GetEnumerator instead of
        ''' overriding it. Code holding a CollectionBase or IEnumerable reference gets the untyped
        ''' enumerator, not this wrapper.
        ''' </summary>
        Public Overridable Function GetEnumerator() As DirectPositionTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Passes the runtime type to Serializer, so a derived collection is serialized as
                ' itself.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' A Nothing result passes through as Nothing; a result of any other type makes CType throw
        ''' InvalidCastException.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As DirectPositionTypeCollection
            Return CType( _
               Serializer.FromXml(Xml, GetType(DirectPositionTypeCollection)), DirectPositionTypeCollection)
        End Function

        '
        ' Enumerator
        '

        Public Class Enumerator
            Implements IEnumerator

            ''' <summary>
            ''' Enumerator over the inner list; all positioning is delegated to it.
            ''' </summary>
            Private _enumerator As IEnumerator

            Public Sub New( _
               ByVal Collection As DirectPositionTypeCollection)
                ' The cast reaches the base class GetEnumerator, which enumerates the inner list.
                ' Calling the typed GetEnumerator here would only build another wrapper.
                Me._enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            ''' <summary>
            ''' Typed view of the current item. As with any list enumerator, it is valid only after
            ''' MoveNext has returned True.
            ''' </summary>
            Public Overridable ReadOnly Property Current() As DirectPositionType
                Get
                    Return CType(_enumerator.Current, DirectPositionType)
                End Get
            End Property

            ''' <summary>
            ''' Satisfies IEnumerator.Current by going through the typed property, so both views
            ''' return the same object.
            ''' </summary>
            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            ''' <summary>
            ''' Returns False once the last item has been passed. Changing the collection during
            ''' enumeration makes this call throw.
            ''' </summary>
            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' The same typed-list pattern as DirectPositionTypeCollection, holding strings. Inside this
    ''' namespace the name refers to this class rather than the imported
    ''' System.Collections.Specialized.StringCollection, because types in the enclosing namespace
    ''' take precedence over Imports.
    ''' </summary>
    Public Class StringCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Int32) As String
            Get
                ' No conversion happens beyond the cast, so a stored Nothing is returned as
                ' Nothing.
                Return CType(Me.List(index), String)
            End Get
            Set(ByVal value As String)
                Me.List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing collection gives Nothing; otherwise the result is a fresh String array copied
        ''' in list order.
        ''' </summary>
        Public Shared Function ToArray( _
           ByVal StringCollection As StringCollection) _
           As String()
            If StringCollection Is Nothing Then Return Nothing
            Return CType(StringCollection.InnerList.ToArray(GetType(String)), String())
        End Function

        ''' <summary>
        ''' A Nothing array gives an empty collection, never Nothing.
        ''' </summary>
        Public Shared Function FromArray( _
           ByVal Array() As String) _
           As StringCollection
            Dim Collection As New StringCollection()
            If Array Is Nothing Then Return Collection
            Dim Index As Int32
            For Index = 0 To Array.GetLength(0) - 1
                Collection.Add(Array(Index))
            Next
            Return Collection
        End Function

        Public Overridable Function Add( _
           ByVal [String] As String _
        ) As System.Int32
            Return Me.List.Add([String])
        End Function

        ''' <summary>
        ''' As in the other collections, the source must be non-Nothing and must not be this same
        ''' collection.
        ''' </summary>
        Public Overridable Sub AddRange( _
           ByVal StringCollection As StringCollection)
            Dim Enumerator As System.Collections.IEnumerator = _
               StringCollection.GetEnumerator()
            While Enumerator.MoveNext()
                Me.List.Add(CType( _
                   Enumerator.Current, String))
            End While
        End Sub

        Public Overridable Function Contains( _
           ByVal [String] As String) _
           As Boolean
            ' Strings compare by value, so an equal string added separately counts as contained.
            Return Me.List.Contains([String])
        End Function

        Public Overridable Sub Remove( _
           ByVal [String] As String)
            ' Removes the first string that is equal by value, and does nothing if there is none.
            Me.List.Remove([String])
        End Sub

        Public Overridable Sub Insert( _
           ByVal index As Int32, _
           ByVal [String] As String)
            Me.List.Insert(index, [String])
        End Sub

        Public Overridable Function IndexOf( _
           ByVal [String] As String) _
           As Int32
            ' Returns -1 when absent, otherwise the position of the first string equal by value.
            Return Me.List.IndexOf([String])
        End Function

        Public Overridable Function GetEnumerator() As StringCollection.Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As StringCollection
            Return CType( _
               Serializer.FromXml(Xml, GetType(StringCollection)), StringCollection)
        End Function

        '
        ' Enumerator
        '

        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New( _
               ByVal Collection As StringCollection)
                ' Casting to CollectionBase selects the base enumerator over the inner list rather
                ' than this class's typed GetEnumerator.
                Me._enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As String
                Get
                    Return CType(_enumerator.Current, String)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' The same typed-list pattern again, for PolygonPropertyType, with the same rules for Nothing
    ''' and copying.
    ''' </summary>
    Public Class PolygonPropertyTypeCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Int32) As PolygonPropertyType
            Get
                Return CType(Me.List(index), PolygonPropertyType)
            End Get
            Set(ByVal value As PolygonPropertyType)
                Me.List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out; otherwise the items are copied into a new array in list
        ''' order.
        ''' </summary>
        Public Shared Function ToArray( _
           ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection) _
           As PolygonPropertyType()
            If PolygonPropertyTypeCollection Is Nothing Then Return Nothing
            Return CType(PolygonPropertyTypeCollection.InnerList.ToArray(GetType(PolygonPropertyType)), PolygonPropertyType())
        End Function

        ''' <summary>
        ''' Always returns a collection: an empty one when the array is Nothing.
        ''' </summary>
        Public Shared Function FromArray( _
           ByVal Array() As PolygonPropertyType) _
           As PolygonPropertyTypeCollection
            Dim Collection As New PolygonPropertyTypeCollection()
            If Array Is Nothing Then Return Collection
            Dim Index As Int32
            For Index = 0 To Array.GetLength(0) - 1
                Collection.Add(Array(Index))
            Next
            Return Collection
        End Function

        Public Overridable Function Add( _
           ByVal PolygonPropertyType As PolygonPropertyType _
        ) As System.Int32
            Return Me.List.Add(PolygonPropertyType)
        End Function

        ''' <summary>
        ''' The source must be non-Nothing and a different collection, for the same enumeration
        ''' reason as in DirectPositionTypeCollection.
        ''' </summary>
        Public Overridable Sub AddRange( _
           ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection)
            Dim Enumerator As System.Collections.IEnumerator = _
               PolygonPropertyTypeCollection.GetEnumerator()
            While Enumerator.MoveNext()
                Me.List.Add(CType( _
                   Enumerator.Current, PolygonPropertyType))
            End While
        End Sub

        Public Overridable Function Contains( _
           ByVal PolygonPropertyType As PolygonPropertyType) _
           As Boolean
            ' Reference match unless PolygonPropertyType overrides Equals.
            Return Me.List.Contains(PolygonPropertyType)
        End Function

        Public Overridable Sub Remove( _
           ByVal PolygonPropertyType As PolygonPropertyType)
            Me.List.Remove(PolygonPropertyType)
        End Sub

        Public Overridable Sub Insert( _
           ByVal index As Int32, _
           ByVal PolygonPropertyType As PolygonPropertyType)
            Me.List.Insert(index, PolygonPropertyType)
        End Sub

        Public Overridable Function IndexOf( _
           ByVal PolygonPropertyType As PolygonPropertyType) _
           As Int32
            Return Me.List.IndexOf(PolygonPropertyType)
        End Function

        Public Overridable Function GetEnumerator() As PolygonPropertyTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyTypeCollection
            Return CType( _
               Serializer.FromXml(Xml, GetType(PolygonPropertyTypeCollection)), PolygonPropertyTypeCollection)
        End Function

        '
        ' Enumerator
        '

        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New( _
               ByVal Collection As PolygonPropertyTypeCollection)
                ' The base class enumerator is chosen by the cast, so this wrapper does not
                ' recurse into its own typed GetEnumerator.
                Me._enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As PolygonPropertyType
                Get
                    Return CType(_enumerator.Current, PolygonPropertyType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' Root of a determine-route request. It holds either a route plan or a route handle in Item,
    ''' plus optional requests for instructions, geometry and map output. Each optional child has
    ''' two properties over one field: an underscored one that the serializer uses and that returns
    ''' the raw field, and a plain XmlIgnore one that creates the child on first read. Reading a
    ''' plain property therefore also makes its element appear in the XML.
    ''' </summary>
    <Serializable(), _
    XmlRoot("DetermineRouteRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class DetermineRouteRequestType
        Inherits AbstractRequestParametersType

        ''' <summary>
        ''' Holds a RoutePlanType or a RouteHandleType. The two XmlElement attributes on Item choose
        ''' the element name from the runtime type.
        ''' </summary>
        Private __Item As Object

        Private __RouteInstructionsRequest As RouteInstructionsRequestType

        Private __RouteGeometryRequest As RouteGeometryRequestType

        Private __RouteMapRequest As RouteMapOutputTypeCollection

        Private __provideRouteHandle As Boolean

        Private __distanceUnit As DistanceUnitType

        ''' <summary>
        ''' provideRouteHandle and distanceUnit carry no DefaultValue attribute, so these starting
        ''' values, False and DistanceUnitType.M, are always written as attributes.
        ''' </summary>
        Public Sub New()
            Me.provideRouteHandle = False
            Me.distanceUnit = DistanceUnitType.M
        End Sub

        ''' <summary>
        ''' When Item is Nothing, neither element is written. An object of any type other than the
        ''' two listed makes serialization fail, because the serializer only knows those element
        ''' types here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RoutePlan", GetType(RoutePlanType), [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified), _
        System.Xml.Serialization.XmlElementAttribute("RouteHandle", GetType(RouteHandleType), [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As Object
            Get
                Return Me.__Item
            End Get
            Set(ByVal value As Object)
                Me.__Item = value
            End Set
        End Property

        ''' <summary>
        ''' Serializer-facing: returns the raw field, so a request whose instructions were never
        ''' touched emits no RouteInstructionsRequest element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RouteInstructionsRequest", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _RouteInstructionsRequest() As RouteInstructionsRequestType
            Get
                Return Me.__RouteInstructionsRequest
            End Get
            Set(ByVal value As RouteInstructionsRequestType)
                Me.__RouteInstructionsRequest = value
            End Set
        End Property

        ''' <summary>
        ''' Creates an empty RouteInstructionsRequestType on first read. Merely reading it, even
        ''' only to test a value, makes the element appear in the XML with its defaults, such as
        ''' format "text/plain".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RouteInstructionsRequest() As RouteInstructionsRequestType
            Get
                If Me.__RouteInstructionsRequest Is Nothing Then Me.__RouteInstructionsRequest = New RouteInstructionsRequestType
                Return Me.__RouteInstructionsRequest
            End Get
            Set(ByVal value As RouteInstructionsRequestType)
                Me.__RouteInstructionsRequest = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw field; Nothing leaves the RouteGeometryRequest element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RouteGeometryRequest", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _RouteGeometryRequest() As RouteGeometryRequestType
            Get
                Return Me.__RouteGeometryRequest
            End Get
            Set(ByVal value As RouteGeometryRequestType)
                Me.__RouteGeometryRequest = value
            End Set
        End Property

        ''' <summary>
        ''' The first read creates a RouteGeometryRequestType with scale "1" and maxPoints "100",
        ''' and from then on the RouteGeometryRequest element is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RouteGeometryRequest() As RouteGeometryRequestType
            Get
                If Me.__RouteGeometryRequest Is Nothing Then Me.__RouteGeometryRequest = New RouteGeometryRequestType
                Return Me.__RouteGeometryRequest
            End Get
            Set(ByVal value As RouteGeometryRequestType)
                Me.__RouteGeometryRequest = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a RouteMapRequest wrapper with one Output child per item. An unset field
        ''' gives Nothing and no wrapper. Once RouteMapRequest has been read, the field holds an
        ''' empty collection, which yields an empty wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute("RouteMapRequest"), _
        System.Xml.Serialization.XmlArrayItemAttribute("Output", IsNullable:=False)> _
        Public Property _RouteMapRequest() As RouteMapOutputType()
            Get
                ' ToArray copies the items, so changing the returned array does not change the
                ' request.
                Return RouteMapOutputTypeCollection.ToArray(Me.__RouteMapRequest)
            End Get
            Set(ByVal value As RouteMapOutputType())
                ' The serializer supplies the whole array at once; FromArray turns Nothing into an
                ' empty collection.
                Me.__RouteMapRequest = RouteMapOutputTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Live collection: add map outputs here rather than through the array property, whose
        ''' result is a copy.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RouteMapRequest() As RouteMapOutputTypeCollection
            Get
                If Me.__RouteMapRequest Is Nothing Then Me.__RouteMapRequest = New RouteMapOutputTypeCollection
                Return Me.__RouteMapRequest
            End Get
            Set(ByVal value As RouteMapOutputTypeCollection)
                Me.__RouteMapRequest = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property provideRouteHandle() As Boolean
            Get
                Return Me.__provideRouteHandle
            End Get
            Set(ByVal value As Boolean)
                Me.__provideRouteHandle = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property distanceUnit() As DistanceUnitType
            Get
                Return Me.__distanceUnit
            End Get
            Set(ByVal value As DistanceUnitType)
                Me.__distanceUnit = value
            End Set
        End Property

        ''' <summary>
        ''' Overrides the base property so the whole request, inherited members included, is
        ''' serialized as its runtime type under the DetermineRouteRequest root.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing or a DetermineRouteRequestType; a result of any other type makes CType
        ''' throw InvalidCastException.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As DetermineRouteRequestType
            Return CType(Serializer.FromXml(Xml, GetType(DetermineRouteRequestType)), DetermineRouteRequestType)
        End Function

    End Class

    ''' <summary>
    ''' Route plan made of a preference, ordered waypoints, things to avoid, a traffic flag and
    ''' optional start and end times. The optional times follow the serializer's Specified
    ''' convention: a time attribute is written only while its companion Specified property is True,
    ''' and setting the time turns that flag on.
    ''' </summary>
    <Serializable(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    XmlRoot("RoutePlan", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RoutePlanType

        Private __RoutePreference As RoutePreferenceType

        Private __WayPointList As WayPointListType

        Private __AvoidList As AvoidListType

        Private __useRealTimeTraffic As Boolean

        Private __expectedStartTime As System.DateTime

        ''' <summary>
        ''' Becomes True whenever expectedStartTime is assigned, by caller code or by the serializer
        ''' while reading.
        ''' </summary>
        Private __expectedStartTimeSpecified As Boolean

        Private __expectedEndTime As System.DateTime

        Private __expectedEndTimeSpecified As Boolean

        ''' <summary>
        ''' useRealTimeTraffic has no DefaultValue, so "false" is always written unless it is
        ''' changed.
        ''' </summary>
        Public Sub New()
            Me.useRealTimeTraffic = False
        End Sub

        ''' <summary>
        ''' Has no underscored twin and no lazy creation, so it is serialized exactly as it stands.
        ''' </summary>
        Public Property RoutePreference() As RoutePreferenceType
            Get
                Return Me.__RoutePreference
            End Get
            Set(ByVal value As RoutePreferenceType)
                Me.__RoutePreference = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw field; Nothing leaves the WayPointList element out.
        ''' </summary>
        <XmlElementAttribute("WayPointList", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _WayPointList() As WayPointListType
            Get
                Return Me.__WayPointList
            End Get
            Set(ByVal value As WayPointListType)
                Me.__WayPointList = value
            End Set
        End Property

        ''' <summary>
        ''' The first read creates an empty WayPointListType, which is then serialized even if no
        ''' waypoints are ever added.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property WayPointList() As WayPointListType
            Get
                If Me.__WayPointList Is Nothing Then Me.__WayPointList = New WayPointListType
                Return Me.__WayPointList
            End Get
            Set(ByVal value As WayPointListType)
                Me.__WayPointList = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw field, so no AvoidList element is written until one is assigned or
        ''' created.
        ''' </summary>
        <XmlElementAttribute("AvoidList", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _AvoidList() As AvoidListType
            Get
                Return Me.__AvoidList
            End Get
            Set(ByVal value As AvoidListType)
                Me.__AvoidList = value
            End Set
        End Property

        ''' <summary>
        ''' The first read creates an empty AvoidListType; its empty arrays write no children, so
        ''' only an empty AvoidList element appears.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property AvoidList() As AvoidListType
            Get
                If Me.__AvoidList Is Nothing Then Me.__AvoidList = New AvoidListType
                Return Me.__AvoidList
            End Get
            Set(ByVal value As AvoidListType)
                Me.__AvoidList = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property useRealTimeTraffic() As Boolean
            Get
                Return Me.__useRealTimeTraffic
            End Get
            Set(ByVal value As Boolean)
                Me.__useRealTimeTraffic = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning any value, including the default DateTime, marks the time as specified, so the
        ''' attribute is then written. Set expectedStartTimeSpecified back to False to drop it
        ''' again.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property expectedStartTime() As System.DateTime
            Get
                Return Me.__expectedStartTime
            End Get
            Set(ByVal value As System.DateTime)
                Me.__expectedStartTime = value
                Me.expectedStartTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' While False, the serializer skips the expectedStartTime attribute on write. XmlIgnore
        ''' keeps this flag itself out of the XML.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property expectedStartTimeSpecified() As Boolean
            Get
                Return Me.__expectedStartTimeSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.__expectedStartTimeSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Works like expectedStartTime, with its own flag; the two times are independent, and
        ''' nothing compares them with each other.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property expectedEndTime() As System.DateTime
            Get
                Return Me.__expectedEndTime
            End Get
            Set(ByVal value As System.DateTime)
                Me.__expectedEndTime = value
                Me.expectedEndTimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Gates output of expectedEndTime in the same way that expectedStartTimeSpecified gates
        ''' the start time.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property expectedEndTimeSpecified() As Boolean
            Get
                Return Me.__expectedEndTimeSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.__expectedEndTimeSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Serializes under the RoutePlan root when called on a plan on its own.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Expects a RoutePlan root in the xls namespace; a result of another type makes CType
        ''' throw.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As RoutePlanType
            Return CType(Serializer.FromXml(Xml, GetType(RoutePlanType)), RoutePlanType)
        End Function

        ''' <summary>
        ''' Written as an xsi:schemaLocation attribute on every serialized RoutePlan, including one
        ''' nested in a request. The getter always returns the same fixed string. The empty setter
        ''' discards values read from XML, and its presence is what lets the serializer treat this
        ''' as a read/write property and write it at all.
        ''' </summary>
        <XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    ''' <summary>
    ''' Things the route must avoid: areas of interest, locations and features. Each list is stored
    ''' as a typed collection and shown to the serializer as an array, written as repeated elements
    ''' directly under AvoidList with no wrapper element.
    ''' </summary>
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <XmlRoot("AvoidList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    <XmlType([Namespace]:="http://www.opengis.net/xls")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class AvoidListType
        Private __AOI As AreaOfInterestTypeCollection

        Private __Items As AbstractLocationTypeCollection

        Private __AvoidFeature As AvoidFeatureTypeCollection

        ''' <summary>
        ''' Repeated AOI elements. An empty or Nothing array writes none.
        ''' </summary>
        <XmlElementAttribute("AOI", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _AOI() As AreaOfInterestType()
            Get
                ' Nothing if the collection was never created, otherwise a copy.
                Return AreaOfInterestTypeCollection.ToArray(Me.__AOI)
            End Get
            Set(ByVal value As AreaOfInterestType())
                Me.__AOI = AreaOfInterestTypeCollection.FromArray(value)
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property AOI() As AreaOfInterestTypeCollection
            Get
                If Me.__AOI Is Nothing Then Me.__AOI = New AreaOfInterestTypeCollection
                Return Me.__AOI
            End Get
            Set(ByVal value As AreaOfInterestTypeCollection)
                Me.__AOI = value
            End Set
        End Property

        ''' <summary>
        ''' Each item is written as a _POI element if it is an AbstractPOIType and as an Address
        ''' element if it is an AddressType. Any other AbstractLocationType makes serialization
        ''' fail.
        ''' </summary>
        <XmlElementAttribute("_POI", GetType(AbstractPOIType), [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified), _
        XmlElementAttribute("Address", GetType(AddressType), [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Items() As AbstractLocationType()
            Get
                ' A copy of the collection, or Nothing if it was never created.
                Return AbstractLocationTypeCollection.ToArray(__Items)
            End Get
            Set(ByVal value As AbstractLocationType())
                Me.__Items = AbstractLocationTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Creates the collection on first read. Since an empty array writes no elements, reading
        ''' it alone leaves the XML unchanged.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property Items() As AbstractLocationTypeCollection
            Get
                If Me.__Items Is Nothing Then Me.__Items = New AbstractLocationTypeCollection
                Return Me.__Items
            End Get
            Set(ByVal value As AbstractLocationTypeCollection)
                Me.__Items = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated AvoidFeature elements in collection order.
        ''' </summary>
        <XmlElementAttribute("AvoidFeature", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _AvoidFeature() As AvoidFeatureType()
            Get
                Return AvoidFeatureTypeCollection.ToArray(Me.__AvoidFeature)
            End Get
            Set(ByVal value As AvoidFeatureType())
                Me.__AvoidFeature = AvoidFeatureTypeCollection.FromArray(value)
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property AvoidFeature() As AvoidFeatureTypeCollection
            Get
                ' Created on first read; the same no-output-when-empty rule applies.
                If Me.__AvoidFeature Is Nothing Then Me.__AvoidFeature = New AvoidFeatureTypeCollection
                Return Me.__AvoidFeature
            End Get
            Set(ByVal value As AvoidFeatureTypeCollection)
                Me.__AvoidFeature = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Expects an AvoidList root in the xls namespace; a result of another type makes CType
        ''' throw.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AvoidListType
            Return CType(Serializer.FromXml(Xml, GetType(AvoidListType)), AvoidListType)
        End Function
    End Class

    ''' <summary>
    ''' Stand-alone RouteMapRequest root listing map outputs as repeated Output elements, with the
    ''' same fixed schema location as RoutePlanType.
    ''' </summary>
    <Serializable(), _
        System.ComponentModel.DesignerCategoryAttribute("code"), _
        System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
        XmlRoot("RouteMapRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
        XmlType(Namespace:="http://www.opengis.net/xls"), _
        System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class RouteMapRequestType

        Private __Output As RouteMapOutputTypeCollection

        ''' <summary>
        ''' Output elements sit directly under this root. DetermineRouteRequestType instead writes
        ''' its map outputs through its own wrapper array property and does not use this class.
        ''' </summary>
        <XmlElementAttribute("Output", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Output() As RouteMapOutputType()
            Get
                Return RouteMapOutputTypeCollection.ToArray(Me.__Output)
            End Get
            Set(ByVal value As RouteMapOutputType())
                Me.__Output = RouteMapOutputTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Lazily created live collection; add outputs here.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property Output() As RouteMapOutputTypeCollection
            Get
                If Me.__Output Is Nothing Then Me.__Output = New RouteMapOutputTypeCollection
                Return Me.__Output
            End Get
            Set(ByVal value As RouteMapOutputTypeCollection)
                Me.__Output = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As RouteMapRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapRequestType)), RouteMapRequestType)
        End Function

        ''' <summary>
        ''' The getter always returns the same fixed string, and the setter drops whatever is read.
        ''' </summary>
        <XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One requested map image: bounding box, pixel size, format, background colour, transparency
    ''' and style. The class has no XmlRoot, so FromXml expects a root element named
    ''' RouteMapOutputType in the xls namespace, while inside a request each instance is written as
    ''' an Output element.
    ''' </summary>
    <Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Public Class RouteMapOutputType

        Private __BBoxContext As EnvelopeType

        Private __width As String

        Private __height As String

        Private __format As String

        Private __BGcolor As String

        Private __transparent As Boolean

        Private __transparentSpecified As Boolean

        Private __style As RouteMapStyleType

        Private __styleSpecified As Boolean

        ''' <summary>
        ''' Returns the raw field; Nothing leaves the BBoxContext element out.
        ''' </summary>
        <XmlElementAttribute("BBoxContext", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _BBoxContext() As EnvelopeType
            Get
                Return Me.__BBoxContext
            End Get
            Set(ByVal value As EnvelopeType)
                Me.__BBoxContext = value
            End Set
        End Property

        ''' <summary>
        ''' The first read creates an empty EnvelopeType that is then serialized.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property BBoxContext() As EnvelopeType
            Get
                If Me.__BBoxContext Is Nothing Then Me.__BBoxContext = New EnvelopeType
                Return Me.__BBoxContext
            End Get
            Set(ByVal value As EnvelopeType)
                Me.__BBoxContext = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a string because the serializer maps the nonNegativeInteger schema type to
        ''' String, for example "256". Nothing leaves the attribute out.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property width() As String
            Get
                Return Me.__width
            End Get
            Set(ByVal value As String)
                Me.__width = value
            End Set
        End Property

        ''' <summary>
        ''' Same form as width; the setter stores any string without checking it.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property height() As String
            Get
                Return Me.__height
            End Get
            Set(ByVal value As String)
                Me.__height = value
            End Set
        End Property

        ''' <summary>
        ''' No default is set, so the attribute is absent until a value is assigned.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property format() As String
            Get
                Return Me.__format
            End Get
            Set(ByVal value As String)
                Me.__format = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property BGcolor() As String
            Get
                Return Me.__BGcolor
            End Get
            Set(ByVal value As String)
                Me.__BGcolor = value
            End Set
        End Property

        ''' <summary>
        ''' Setting it, even to False, marks transparentSpecified, so transparent="false" then
        ''' appears. Before any assignment the attribute is absent.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property transparent() As Boolean
            Get
                Return Me.__transparent
            End Get
            Set(ByVal value As Boolean)
                Me.__transparent = value
                Me.transparentSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Follows the Specified convention and is kept out of the XML by XmlIgnore. Set it to
        ''' False to drop transparent again.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property transparentSpecified() As Boolean
            Get
                Return Me.__transparentSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.__transparentSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern: the enum's default value is never written until style is assigned or
        ''' styleSpecified is set to True by hand.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property style() As RouteMapStyleType
            Get
                Return Me.__style
            End Get
            Set(ByVal value As RouteMapStyleType)
                Me.__style = value
                Me.styleSpecified = True
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property styleSpecified() As Boolean
            Get
                Return Me.__styleSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.__styleSpecified = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Reads a RouteMapOutputType root, not an Output element.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As RouteMapOutputType
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapOutputType)), RouteMapOutputType)
        End Function

    End Class

    ''' <summary>
    ''' Options for route instructions: the output format, and whether geometry and a bounding box
    ''' are returned with them.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    XmlRoot("RouteInstructionsRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
    System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteInstructionsRequestType

        Private __format As String

        Private __provideGeometry As Boolean

        Private __provideBoundingBox As Boolean

        ''' <summary>
        ''' None of the three attributes has a DefaultValue, so these starting values are always
        ''' written: format "text/plain", and provideGeometry and provideBoundingBox "false".
        ''' </summary>
        Public Sub New()
            Me.format = "text/plain"
            Me.provideGeometry = False
            Me.provideBoundingBox = False
        End Sub

        ''' <summary>
        ''' Setting it to Nothing leaves the format attribute out.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property format() As String
            Get
                Return Me.__format
            End Get
            Set(ByVal value As String)
                Me.__format = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property provideGeometry() As Boolean
            Get
                Return Me.__provideGeometry
            End Get
            Set(ByVal value As Boolean)
                Me.__provideGeometry = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property provideBoundingBox() As Boolean
            Get
                Return Me.__provideBoundingBox
            End Get
            Set(ByVal value As Boolean)
                Me.__provideBoundingBox = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As RouteInstructionsRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionsRequestType)), RouteInstructionsRequestType)
        End Function

    End Class

    ''' <summary>
    ''' Options for the returned route geometry: an optional bounding box, a scale, whether only the
    ''' starting portion is wanted, and a cap on the number of points.
    ''' </summary>
    <Serializable(), _
        XmlType(Namespace:="http://www.opengis.net/xls"), _
        System.Diagnostics.DebuggerStepThroughAttribute(), _
        XmlRoot("RouteGeometryRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
        System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
        System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteGeometryRequestType

        Private __BoundingBox As EnvelopeType

        Private __scale As String

        Private __provideStartingPortion As Boolean

        Private __maxPoints As String

        ''' <summary>
        ''' scale and maxPoints are held as strings to fit the positiveInteger mapping. These
        ''' defaults are always written, as is provideStartingPortion "false".
        ''' </summary>
        Public Sub New()
            Me.scale = "1"
            Me.provideStartingPortion = False
            Me.maxPoints = "100"
        End Sub

        ''' <summary>
        ''' Returns the raw field; Nothing leaves the BoundingBox element out.
        ''' </summary>
        <XmlElementAttribute("BoundingBox", [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _BoundingBox() As EnvelopeType
            Get
                Return Me.__BoundingBox
            End Get
            Set(ByVal value As EnvelopeType)
                Me.__BoundingBox = value
            End Set
        End Property

        ''' <summary>
        ''' The first read creates an empty EnvelopeType, which from then on is serialized.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property BoundingBox() As EnvelopeType
            Get
                If Me.__BoundingBox Is Nothing Then Me.__BoundingBox = New EnvelopeType
                Return Me.__BoundingBox
            End Get
            Set(ByVal value As EnvelopeType)
                Me.__BoundingBox = value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores any string. positiveInteger means a whole number of 1 or more, for
        ''' example the default "1".
        ''' </summary>
        <XmlAttributeAttribute(DataType:="positiveInteger")> _
        Public Property scale() As String
            Get
                Return Me.__scale
            End Get
            Set(ByVal value As String)
                Me.__scale = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property provideStartingPortion() As Boolean
            Get
                Return Me.__provideStartingPortion
            End Get
            Set(ByVal value As Boolean)
                Me.__provideStartingPortion = value
            End Set
        End Property

        ''' <summary>
        ''' Same rule as scale; the default is "100".
        ''' </summary>
        <XmlAttributeAttribute(DataType:="positiveInteger")> _
        Public Property maxPoints() As String
            Get
                Return Me.__maxPoints
            End Get
            Set(ByVal value As String)
                Me.__maxPoints = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Expects a RouteGeometryRequest root in the xls namespace; a result of another type makes
        ''' CType throw.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As RouteGeometryRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteGeometryRequestType)), RouteGeometryRequestType)
        End Function

    End Class

End Namespace
