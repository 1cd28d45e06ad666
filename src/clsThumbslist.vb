' Holds thumbnail bitmaps in memory, each with a size string and looked up by a text key. Lookups
' are a linear scan of an ArrayList of private Thumb entries. Keys are compared with =, the first
' match wins, and Add does not reject duplicates. Every scan uses the class field Eintrag as its
' loop variable, so that field keeps the last entry visited and is shared by all the methods.
Imports System.Drawing

Public Class clsThumbslist

    Private M_Thumblist As ArrayList
    Private Eintrag As Thumb

#Region "Sub-Class Thumb"
    Private Class Thumb

        Dim M_Key As String
        Dim M_Image As Bitmap
        Dim M_ImageSize As String
        Public ReadOnly Property Key() As String
            Get
                Return M_Key
            End Get

        End Property
        Public ReadOnly Property ImageSize() As String
            Get
                Return M_ImageSize
            End Get

        End Property

        Public ReadOnly Property Image() As Bitmap
            Get
                Return M_Image
            End Get

        End Property

        Public Sub New(ByVal Key As String, ByVal Image As Bitmap, ByVal ImageSize As String)

            M_Key = Key
            M_Image = Image
            M_ImageSize = ImageSize
        End Sub

    End Class
#End Region 'Sub-Class Thumb

    Public Sub New()
        M_Thumblist = New ArrayList
    End Sub

    Public Sub Add(ByVal Key As String, ByVal Image As Bitmap, ByVal ImageSize As String)

        Eintrag = New Thumb(Key, Image, ImageSize)
        M_Thumblist.Add(Eintrag)

    End Sub
    Public Sub Clear()
        M_Thumblist.Clear()
    End Sub

    ''' <summary>
    ''' Removes only the first entry whose key matches; an absent key leaves the list unchanged.
    ''' </summary>
    Public Sub RemoveByKey(ByVal Key As String)
        Dim found As Boolean = False
        For Each Eintrag In M_Thumblist
            If Eintrag.Key = Key Then
                found = True
                Exit For
            End If
        Next
        If found Then M_Thumblist.Remove(Eintrag)
    End Sub

    ''' <summary>
    ''' Rebuilds the entry, so it moves to the end of the list. If OldKey is absent, a NewKey entry
    ''' with no image and an empty size is still added.
    ''' </summary>
    Public Sub RenameKey(ByVal OldKey As String, ByVal NewKey As String)
        Dim Images As Bitmap = Item(OldKey)
        Dim ImgSize As String = ImageSize(OldKey)
        RemoveByKey(OldKey)
        Add(NewKey, Images, ImgSize)

    End Sub

    ''' <summary>
    ''' Item returns Nothing and ImageSize returns an empty string when no key matches; the size is
    ''' kept as text and never parsed.
    ''' </summary>
    Public Function Item(ByVal Key As String) As Bitmap

        If M_Thumblist Is Nothing Then Return Nothing
        Dim back As Bitmap = Nothing
        For Each Eintrag In M_Thumblist
            If Eintrag.Key = Key Then
                back = Eintrag.Image
                Exit For
            End If

        Next
        Return back

    End Function
    Public Function ImageSize(ByVal Key As String) As String

        If M_Thumblist Is Nothing Then Return String.Empty
        Dim back As String = String.Empty
        For Each Eintrag In M_Thumblist
            If Eintrag.Key = Key Then
                back = Eintrag.ImageSize
                Exit For
            End If

        Next
        Return back

    End Function

    Public Function ContainsKey(ByVal Key As String) As Boolean

        If M_Thumblist Is Nothing Then Return False
        Dim back As Boolean = False
        For Each Eintrag In M_Thumblist
            If Eintrag.Key = Key Then
                back = True
                Exit For
            End If
        Next
        Return back

    End Function

End Class
