''' <summary>
''' The texts of one project language: its name and the lists clsConfig writes to config_N.txt.
''' </summary>
Public Class clsLngtxt
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so Language can be read and compared before
    ''' it is ever set.
    ''' </summary>
    Private m_language As String = String.Empty
    ''' <summary>
    ''' Each list starts as an empty ArrayList, so a getter returns Nothing only after its setter
    ''' has been given Nothing.
    ''' </summary>
    Private m_galleryname As New ArrayList
    Private m_gallery_text As New ArrayList
    Private m_hp_menuname As New ArrayList
    Private m_hp_menutext As New ArrayList
    Private m_image_text As New ArrayList
    Private m_button_label As New ArrayList

    Public Property Language() As String
        Get
            Return m_language
        End Get
        Set(ByVal Value As String)
            m_language = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter hands out the stored list itself, so adding to the returned list changes this
    ''' object; the setter swaps the reference and copies no items.
    ''' </summary>
    Public Property Galleryname() As ArrayList
        Get
            Return m_galleryname
        End Get
        Set(ByVal Value As ArrayList)
            m_galleryname = Value
        End Set
    End Property
    ''' <summary>
    ''' DelGarbage passes this list, Hp_menutext and Image_text of every language to FindFilename
    ''' when deciding which shared files to keep.
    ''' </summary>
    Public Property Gallery_text() As ArrayList
        Get
            Return m_gallery_text
        End Get
        Set(ByVal Value As ArrayList)
            m_gallery_text = Value
        End Set
    End Property
    Public Property Hp_menuname() As ArrayList
        Get
            Return m_hp_menuname
        End Get
        Set(ByVal Value As ArrayList)
            m_hp_menuname = Value
        End Set
    End Property
    Public Property Hp_menutext() As ArrayList
        Get
            Return m_hp_menutext
        End Get
        Set(ByVal Value As ArrayList)
            m_hp_menutext = Value
        End Set
    End Property
    Public Property Image_text() As ArrayList
        Get
            Return m_image_text
        End Get
        Set(ByVal Value As ArrayList)
            m_image_text = Value
        End Set
    End Property
    Public Property Button_label() As ArrayList
        Get
            Return m_button_label
        End Get
        Set(ByVal Value As ArrayList)
            m_button_label = Value
        End Set
    End Property
End Class
