Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS

    ''' <summary>
    ''' Requested position quality: horizontal and vertical accuracy plus how the response may be
    ''' delayed or timed.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Public Class QualityOfPositionType

        Private __HorizontalAcc As HorAccType

        Private __VerticalAcc As VerAccType

        Private __responseReq As QualityOfPositionTypeResponseReq

        Private __responseTimer As String

        ''' <summary>
        ''' XmlSerializer calls this constructor before reading, so a document without responseReq
        ''' ends up with Delay_Tol.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.responseReq = QualityOfPositionTypeResponseReq.Delay_Tol
        End Sub

        ''' <summary>
        ''' Raw field, so Nothing leaves HorizontalAcc out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("HorizontalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _HorizontalAcc() As HorAccType
            Get
                Return Me.__HorizontalAcc
            End Get
            Set(ByVal value As HorAccType)
                Me.__HorizontalAcc = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this creates an empty HorAccType, which is then written as an empty
        ''' HorizontalAcc element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property HorizontalAcc() As HorAccType
            Get
                If (Me.__HorizontalAcc Is Nothing) Then
                    Me.__HorizontalAcc = New HorAccType
                End If
                Return Me.__HorizontalAcc
            End Get
            Set(ByVal value As HorAccType)
                Me.__HorizontalAcc = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("VerticalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _VerticalAcc() As VerAccType
            Get
                Return Me.__VerticalAcc
            End Get
            Set(ByVal value As VerAccType)
                Me.__VerticalAcc = value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy creation as HorizontalAcc: reading it adds an empty VerticalAcc element to the
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property VerticalAcc() As VerAccType
            Get
                If (Me.__VerticalAcc Is Nothing) Then
                    Me.__VerticalAcc = New VerAccType
                End If
                Return Me.__VerticalAcc
            End Get
            Set(ByVal value As VerAccType)
                Me.__VerticalAcc = value
            End Set
        End Property

        ''' <summary>
        ''' An enum attribute with no Specified flag and no DefaultValue, so it is always written.
        ''' It is Delay_Tol unless changed.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property responseReq() As QualityOfPositionTypeResponseReq
            Get
                Return Me.__responseReq
            End Get
            Set(ByVal value As QualityOfPositionTypeResponseReq)
                Me.__responseReq = value
            End Set
        End Property

        ''' <summary>
        ''' Plain string attribute, omitted when Nothing. Its format is not checked here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property responseTimer() As String
            Get
                Return Me.__responseTimer
            End Get
            Set(ByVal value As String)
                Me.__responseTimer = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As QualityOfPositionType
            Return CType(Serializer.FromXml(Xml, GetType(QualityOfPositionType)), QualityOfPositionType)
        End Function
    End Class

End Namespace
