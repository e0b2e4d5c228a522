Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Vertical accuracy, which only takes a distance, unlike HorAccType, which may also hold an
    ''' angle.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
    Public Class VerAccType
        
        Private __Distance As DistanceType
        
        ''' <summary>
        ''' Raw field, so Nothing leaves the Distance element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Distance() As DistanceType
            Get
                Return Me.__Distance
            End Get
            Set
                Me.__Distance = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this creates an empty DistanceType, which is then written as an empty Distance
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Distance() As DistanceType
            Get
                If (Me.__Distance Is Nothing) Then
                    Me.__Distance = New DistanceType
                End If
                Return Me.__Distance
            End Get
            Set(ByVal value As DistanceType)
                Me.__Distance = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As VerAccType
            Return CType(Serializer.FromXml(Xml, GetType(VerAccType)),VerAccType)
        End Function
    End Class
End Namespace
