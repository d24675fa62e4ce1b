' Stand-in for the Flash Player ActiveX control (AxShockwaveFlashObjects.AxShockwaveFlash).
' There is no COM and no Flash Player here: this control plays nothing. It keeps the properties
' that XATS sets and shows the Movie address as text, so a tab shows which room it holds.
Public Class AxShockwaveFlash
    Inherits System.Windows.Forms.Label

    Public Property Movie As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property MovieData As String

    Public Property BGColor As String
End Class
