''' <summary>
''' Stand-in for the licence check, which is not rebuilt here. It always refuses: no name and key
''' is ever registered and this is the freeware build, so the program runs with its freeware
''' limits.
''' </summary>
Public Class clsRegister
    Public Sub New(ByVal Name As String, ByVal Regkey As String)
    End Sub

    Public ReadOnly Property IsRegistered() As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsFullVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property Yourcompany_name() As String
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Regkey() As String
        Get
            Return String.Empty
        End Get
    End Property

    Public Function getGallerycode(ByVal Gallerycode As String) As String
        Return String.Empty
    End Function
End Class
