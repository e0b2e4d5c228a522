Imports Microsoft.Drawing

#Region "Cross"

''' <summary>
''' Green X, 10 pixels across, centred on Zone.X and Zone.Y.
''' </summary>
Public Class CrossElement
Inherits ZoneGUI

	Dim penGreen As New Pen(Color.Green, 3)

	Public Sub New()
		MyBase.New("Map_Cross")
        zone.Width = 10
        zone.Height = 10
    End Sub

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        ' Nothing is drawn while either coordinate is 0.
        If Zone.X <> 0 And Zone.Y <> 0 Then
            gr.DrawLine(penGreen, Zone.X - 5, Zone.Y - 5, Zone.X + 5, Zone.Y + 5)
            gr.DrawLine(penGreen, Zone.X + 5, Zone.Y - 5, Zone.X - 5, Zone.Y + 5)
        End If
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        penGreen.Dispose()
    End Sub
End Class

#End Region

#Region " Finish "

''' <summary>
''' Drawn by the base Draw, which subtracts Correction at draw time.
''' </summary>
Public Class FinishElement
    Inherits MapElementZone

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Draw(gr)
    End Sub
End Class

#End Region

#Region " GPS "

Public Class GpsElement
    Inherits MapElementZone

#Region "events"

    Public Event Clicked(ByVal sender As GpsElement)

#End Region
#Region "userdefined properties"

    ''' <summary>
    ''' The setter stores the point minus Correction, so the getter does not return the value set.
    ''' Setting (100,80) with Correction (8,16) reads back as (92,64).
    ''' </summary>
    Public Overloads Property setLocation() As Point
        Get
            Return Zone.Location
        End Get
        Set(ByVal value As Point)
            Zone.Location = New Point(value.X - Correction.X, value.Y - Correction.Y)
        End Set
    End Property

#End Region
#Region "implemented methods"

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False
    End Function

    ''' <summary>
    ''' Draws at Zone directly because setLocation already applied Correction. The base Draw would
    ''' subtract it a second time.
    ''' </summary>
    Protected Overrides Sub Draw(ByRef gr As Graphics)
        If Visible Then
            gr.DrawImageAlphaChannel(Image, Zone.X, Zone.Y)
        End If
    End Sub

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Draw(gr)
    End Sub

#End Region

End Class

#End Region

#Region " Gsm "

Public Class GsmElement
    Inherits MapElementZone

#Region "events"

    Public Event Clicked(ByVal sender As GsmElement)

#End Region
#Region "drawing variables"

    Dim penBlue As Pen

#End Region
#Region "userdefined variables"

    Public Circle As Size
    Public Distance As Long

#End Region
#Region "userdefined properties"

    Public Overloads Property setLocation() As Point
        Get
            Return Zone.Location
        End Get
        Set(ByVal value As Point)
            Zone.Location = New Point(value.X - Correction.X, value.Y - Correction.Y)
        End Set
    End Property

#End Region
#Region "implemented methods"

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False
    End Function

    Protected Overrides Sub Draw(ByRef gr As Graphics)
        If Visible Then
            gr.DrawImageAlphaChannel(Image, Zone.X, Zone.Y)
        End If
    End Sub

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Draw(gr)
        If Visible Then
            ' Adding Correction back recovers the point given to setLocation, and the circle is
            ' centred on it. A 40x40 circle at point (100,80) starts at (80,60).
            gr.DrawEllipse(penBlue, CInt(Zone.X + Correction.X - (Circle.Width / 2)), CInt(Zone.Y + Correction.Y - (Circle.Height / 2)), Circle.Width, Circle.Height)
        End If
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        penBlue.Dispose()
    End Sub

#End Region

End Class

#End Region

#Region " Search "

Public Class SearchElement
    Inherits MapElementZone

#Region "events"

    Public Event Clicked(ByVal sender As SearchElement)

#End Region
#Region "userdefined properties"

    Public Overloads Property setLocation() As Point
        Get
            Return Zone.Location
        End Get
        Set(ByVal value As Point)
            ' Same offset rule as GpsElement: the getter returns the point minus Correction.
            Zone.Location = New Point(value.X - Correction.X, value.Y - Correction.Y)
        End Set
    End Property

#End Region
#Region "implemented methods"

    ''' <summary>
    ''' Correction is already applied in setLocation, so it is not subtracted again here.
    ''' </summary>
    Protected Overrides Sub Draw(ByRef gr As Graphics)
        If Visible Then
            gr.DrawImageAlphaChannel(Image, Zone.X, Zone.Y)
        End If
    End Sub

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Draw(gr)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False
    End Function

#End Region

End Class

#End Region

#Region " Start "

''' <summary>
''' Like FinishElement, this relies on the base Draw subtracting Correction.
''' </summary>
Public Class StartElement
    Inherits MapElementZone

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Draw(gr)
    End Sub

End Class

#End Region

#Region " Base "

''' <summary>
''' Correction is the offset from the image's top-left to the point it marks. Nothing is drawn while
''' Visible is False.
''' </summary>
Public Class MapElementZone
Inherits ZoneGUI

    Public Address As GeocodedAddress
    Public Image As IImage
    Public Correction As Point
    Public Visible As Boolean

    Protected Overridable Sub Draw(ByRef gr As Graphics)
        If Visible Then gr.DrawImageAlphaChannel(Image, Zone.X - Correction.X, Zone.Y - Correction.Y)
    End Sub

End Class

#End Region
