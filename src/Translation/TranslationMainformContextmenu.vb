Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.serialization

Namespace Translation
''' <summary>
''' Leaf of the mainform section, holding six plain strings and no sub-objects. There is no lazy
''' creation here, so any key missing from a file stays Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://zenvoro.example/Translation.xsd"), _
 System.Serializable()> _
Public Class translationMainformContextmenu

    ''' <summary>
    ''' With no XmlElementAttribute, XmlSerializer uses the property name, here "start", as the
    ''' element name in the type's namespace. Renaming a property here renames its element, and
    ''' existing files then no longer fill it.
    ''' </summary>
    Private __start As String
    Public Property start() As String
        Get
            Return __start
        End Get
        Set(ByVal Value As String)
            __start = Value
        End Set
    End Property

    Private __finish As String
    Public Property finish() As String
        Get
            Return __finish
        End Get
        Set(ByVal Value As String)
            __finish = Value
        End Set
    End Property

    Private __clear As String
    Public Property clear() As String
        Get
            Return __clear
        End Get
        Set(ByVal Value As String)
            __clear = Value
        End Set
    End Property

    Private __bookmark As String
    Public Property bookmark() As String
        Get
            Return __bookmark
        End Get
        Set(ByVal Value As String)
            __bookmark = Value
        End Set
    End Property

    Private __redownload As String
    Public Property redownload() As String
        Get
            Return __redownload
        End Get
        Set(ByVal Value As String)
            __redownload = Value
        End Set
    End Property

    ''' <summary>
    ''' createTranslation assigns all six keys in both languages, so only a loaded file can leave
    ''' one of them Nothing.
    ''' </summary>
    Private __clearsearch As String
    Public Property clearsearch() As String
        Get
            Return __clearsearch
        End Get
        Set(ByVal Value As String)
            __clearsearch = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so XmlSerializer leaves it out of the serialized data. It returns this object's
    ''' XML through Serializer.ToXml.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Parses a context-menu document and casts the result with CType, which throws on an object of
    ''' another type.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As translationMainformContextmenu
        Return CType(Serializer.FromXml(Xml, GetType(translationMainformContextmenu)), translationMainformContextmenu)
    End Function
End Class

End Namespace
