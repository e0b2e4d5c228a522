Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Settings captions as plain strings. There are no child groups, so every property may be Nothing
''' when its element is missing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationSettings
    
    Private __settings As String
    
    Private __downloads As String
    
    Private __gsm As String
    
    Private __gps As String
    
    Private __miles As String
    
    Private __pedestrian As String
    
    Private __language As String
    
    Public Property settings() As String
        Get
            Return Me.__settings
        End Get
        Set(ByVal value As String)
            Me.__settings = value
        End Set
    End Property
    
    Public Property downloads() As String
        Get
            Return Me.__downloads
        End Get
        Set(ByVal value As String)
            Me.__downloads = value
        End Set
    End Property
    
    Public Property gsm() As String
        Get
            Return Me.__gsm
        End Get
        Set(ByVal value As String)
            Me.__gsm = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same name as translationMap.gps, but a string here. Each maps to a gps element only within
    ''' its own parent.
    ''' </summary>
    Public Property gps() As String
        Get
            Return Me.__gps
        End Get
        Set(ByVal value As String)
            Me.__gps = value
        End Set
    End Property
    
    Public Property miles() As String
        Get
            Return Me.__miles
        End Get
        Set(ByVal value As String)
            Me.__miles = value
        End Set
    End Property
    
    Public Property pedestrian() As String
        Get
            Return Me.__pedestrian
        End Get
        Set(ByVal value As String)
            Me.__pedestrian = value
        End Set
    End Property
    
    Public Property language() As String
        Get
            Return Me.__language
        End Get
        Set(ByVal value As String)
            Me.__language = value
        End Set
    End Property
    
    ''' <summary>
    ''' The runtime type is passed, so a derived class also writes its own members.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationSettings
        Return CType(Serializer.FromXml(Xml, GetType(translationSettings)), translationSettings)
    End Function
    
End Class
End Namespace
