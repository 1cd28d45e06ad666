Imports System.IO

''' <summary>
''' Holds the settings of one gallery project, read from and written to numbered files config_0.txt,
''' config_1.txt and so on in one folder, one file per language. Shared settings live in private
''' fields, and per-language texts live in one clsLngtxt per language in ConfigList. Gallery data
''' sits in parallel lists: m_Gallerys, m_gallerycode and each language's Galleryname and
''' Gallery_text. The gallery methods change all of these lists together so that one index means the
''' same gallery in each of them.
''' </summary>
Public Class clsConfig
    ''' <summary>
    ''' Tells ArrayItemsOrder and its callers where the selected entries go. MoveUp and MoveDown
    ''' shift each entry by one place, and MoveTop and MoveBottom move the whole block to one end of
    ''' the list.
    ''' </summary>
    Enum Direction
        MoveUp = 1
        MoveDown = 2
        MoveTop = 3
        MoveBottom = 4
    End Enum

    ''' <summary>
    ''' The three background modes exclude each other. In the file they are stored as three yes/no
    ''' flags, and SetBackground and GetBackground convert between the enum and those flags.
    ''' </summary>
    Enum FLBackground
        Centered = 1
        Tiled = 2
        Streched = 3
    End Enum

    Private m_picturedownload As Boolean
    Private m_hideborder As Boolean
    Private m_gallery_reversed As Boolean
    Private m_favorits As Boolean
    Private m_overview As Boolean
    Private m_videoprev As Boolean
    Private m_nextbutton As Boolean
    Private m_scrollbutton As Boolean
    Private m_search As Boolean
    ''' <summary>
    ''' These three flags are what WriteConfig saves. The Background setter keeps exactly one of
    ''' them True, and at load time GetBackground turns them back into m_flbackground.
    ''' </summary>
    Private m_background_centered As Boolean
    Private m_background_tiled As Boolean
    Private m_background_streched As Boolean
    Private m_thumbsize As Integer
    Private m_thumbload_effect As Integer
    Private m_thumbin1line As Integer
    Private m_textwindow_h As Integer
    Private m_textwindow_w As Integer
    Private m_fontsize As Integer
    Private m_menu1_rawcount As Integer
    Private m_menu2_rawcount As Integer
    Private m_description_h As Integer
    Private m_description_w As Integer
    Private m_slidetime As Integer
    Private m_buttoncolor As String
    Private m_backgroundcolor As String
    Private m_backgroundimage As String
    Private m_fontcolor As String
    Private m_fontbackcolor As String
    Private m_sound As String
    Private m_fontface As String
    Private m_b_m_color As String

    Private m_yourcompany_name As String

    ''' <summary>
    ''' Holds one entry per gallery, at the same index as in m_Gallerys. In memory the entries are
    ''' plain text, or "no" for a gallery without one. DeKodieren is applied on read and Kodieren on
    ''' write, through Get_AL_Code.
    ''' </summary>
    Private m_gallerycode As New ArrayList
    ''' <summary>
    ''' Each entry is either the string "no" or an ArrayList of item names, split on "|" when the
    ''' file is read. WriteConfig and Del_unused_PicDesc tell the two apart by type.
    ''' </summary>
    Private m_Gallerys As New ArrayList

    ''' <summary>
    ''' Points at the clsLngtxt of the current language inside ConfigList. LngIndex, AddLanguage,
    ''' DelLanguage and the constructor redirect it, and GetPictext, DelPictext, SetPictext and
    ''' AddGallery's duplicate check act on it.
    ''' </summary>
    Private m_LngTexte As New clsLngtxt

    Private m_flbackground As FLBackground

    ''' <summary>
    ''' Collects the key=value pairs from config_0.txt that ReadFiles did not recognise. Each pair
    ''' is already wrapped by Add_Und, and WriteConfig appends the whole block to every language
    ''' file, so unknown keys survive a save.
    ''' </summary>
    Private m_UnbekParameter As String

    Private m_LngIndex As Integer

    ''' <summary>
    ''' Holds one clsLngtxt per language. The position in this list is the N of the config_N.txt
    ''' file that WriteConfig writes the language to, and it is also the position of the name in the
    ''' languages= list.
    ''' </summary>
    Private ConfigList As New ArrayList

    ''' <summary>
    ''' The folder that ReadFiles scans, WriteConfig writes into and DelLanguage deletes from. No
    ''' path separator is added at the end; the code prepends "\" to each file name.
    ''' </summary>
    Private m_ConfigPath As String

    ''' <summary>
    ''' Kodieren adds these two values to the character codes, alternating by character position,
    ''' and DeKodieren subtracts them in the same pattern. Changing either value makes gallery codes
    ''' saved earlier unreadable.
    ''' </summary>
    Private Gallerykey1 As Integer = 172 'Muß für alle Projekte verschieden sein
    Private Gallerykey2 As Integer = 831
    Public Property Picturedownload() As Boolean
        Get
            Return m_picturedownload
        End Get
        Set(ByVal Value As Boolean)
            m_picturedownload = Value
        End Set
    End Property
    Public Property Hideborder() As Boolean
        Get
            Return m_hideborder
        End Get
        Set(ByVal Value As Boolean)
            m_hideborder = Value
        End Set
    End Property
    Public Property Gallery_reversed() As Boolean
        Get
            Return m_gallery_reversed
        End Get
        Set(ByVal Value As Boolean)
            m_gallery_reversed = Value
        End Set
    End Property
    Public Property Favorits() As Boolean
        Get
            Return m_favorits
        End Get
        Set(ByVal Value As Boolean)
            m_favorits = Value
        End Set
    End Property
    Public Property Overview() As Boolean
        Get
            Return m_overview
        End Get
        Set(ByVal Value As Boolean)
            m_overview = Value
        End Set
    End Property
    Public Property Videoprev() As Boolean
        Get
            Return m_videoprev
        End Get
        Set(ByVal Value As Boolean)
            m_videoprev = Value
        End Set
    End Property
    Public Property Nextbutton() As Boolean
        Get
            Return m_nextbutton
        End Get
        Set(ByVal Value As Boolean)
            m_nextbutton = Value
        End Set
    End Property
    Public Property Scrollbutton() As Boolean
        Get
            Return m_scrollbutton
        End Get
        Set(ByVal Value As Boolean)
            m_scrollbutton = Value
        End Set
    End Property
    Public Property Search() As Boolean
        Get
            Return m_search
        End Get
        Set(ByVal Value As Boolean)
            m_search = Value
        End Set
    End Property
    Public Property Thumbsize() As Integer
        Get
            Return m_thumbsize
        End Get
        Set(ByVal Value As Integer)
            m_thumbsize = Value
        End Set
    End Property
    Public Property Thumbload_effect() As Integer
        Get
            Return m_thumbload_effect
        End Get
        Set(ByVal Value As Integer)
            m_thumbload_effect = Value
        End Set
    End Property
    Public Property Thumbin1line() As Integer
        Get
            Return m_thumbin1line
        End Get
        Set(ByVal Value As Integer)
            m_thumbin1line = Value
        End Set
    End Property
    Public Property Textwindow_h() As Integer
        Get
            Return m_textwindow_h
        End Get
        Set(ByVal Value As Integer)
            m_textwindow_h = Value
        End Set
    End Property
    Public Property Textwindow_w() As Integer
        Get
            Return m_textwindow_w
        End Get
        Set(ByVal Value As Integer)
            m_textwindow_w = Value
        End Set
    End Property
    Public Property Fontsize() As Integer
        Get
            Return m_fontsize
        End Get
        Set(ByVal Value As Integer)
            m_fontsize = Value
        End Set
    End Property
    Public Property Menu1_rawcount() As Integer
        Get
            Return m_menu1_rawcount
        End Get
        Set(ByVal Value As Integer)
            m_menu1_rawcount = Value
        End Set
    End Property
    Public Property Menu2_rawcount() As Integer
        Get
            Return m_menu2_rawcount
        End Get
        Set(ByVal Value As Integer)
            m_menu2_rawcount = Value
        End Set
    End Property
    Public Property Description_h() As Integer
        Get
            Return m_description_h
        End Get
        Set(ByVal Value As Integer)
            m_description_h = Value
        End Set
    End Property
    Public Property Description_w() As Integer
        Get
            Return m_description_w
        End Get
        Set(ByVal Value As Integer)
            m_description_w = Value
        End Set
    End Property
    Public Property Slidetime() As Integer
        Get
            Return m_slidetime
        End Get
        Set(ByVal Value As Integer)
            m_slidetime = Value
        End Set
    End Property
    Public Property Buttoncolor() As String
        Get
            Return m_buttoncolor
        End Get
        Set(ByVal Value As String)
            m_buttoncolor = Value
        End Set
    End Property
    Public Property Backgroundcolor() As String
        Get
            Return m_backgroundcolor
        End Get
        Set(ByVal Value As String)
            m_backgroundcolor = Value
        End Set
    End Property
    Public Property Backgroundimage() As String
        Get
            Return m_backgroundimage
        End Get
        Set(ByVal Value As String)
            m_backgroundimage = Value
        End Set
    End Property
    Public Property Fontcolor() As String
        Get
            Return m_fontcolor
        End Get
        Set(ByVal Value As String)
            m_fontcolor = Value
        End Set
    End Property
    Public Property Fontbackcolor() As String
        Get
            Return m_fontbackcolor
        End Get
        Set(ByVal Value As String)
            m_fontbackcolor = Value
        End Set
    End Property
    Public Property B_m_color() As String
        Get
            Return m_b_m_color
        End Get
        Set(ByVal Value As String)
            m_b_m_color = Value
        End Set
    End Property
    Public Property Sound() As String
        Get
            Return m_sound
        End Get
        Set(ByVal Value As String)
            m_sound = Value
        End Set
    End Property
    Public Property Fontface() As String
        Get
            Return m_fontface
        End Get
        Set(ByVal Value As String)
            m_fontface = Value
        End Set
    End Property

    Public Property Yourcompany_name() As String
        Get
            Return m_yourcompany_name
        End Get
        Set(ByVal Value As String)
            m_yourcompany_name = Value
        End Set
    End Property

    Public Property Gallerycode() As ArrayList
        Get
            Return m_gallerycode
        End Get
        Set(ByVal Value As ArrayList)
            m_gallerycode = Value
        End Set
    End Property
    Public Property Gallerys() As ArrayList
        Get
            Return m_Gallerys
        End Get
        Set(ByVal Value As ArrayList)
            m_Gallerys = Value
        End Set
    End Property
    Public Property LngTexte() As clsLngtxt
        Get
            Return m_LngTexte
        End Get
        Set(ByVal Value As clsLngtxt)
            m_LngTexte = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter looks up the entry in ConfigList, so the value must be between 0 and
    ''' ConfigList.Count - 1, or the ArrayList throws. AddLanguage and DelLanguage replace
    ''' m_LngTexte without updating m_LngIndex, so after them the getter can return an index other
    ''' than the current language.
    ''' </summary>
    Public Property LngIndex() As Integer
        Get
            Return m_LngIndex
        End Get
        Set(ByVal Value As Integer)
            m_LngIndex = Value
            m_LngTexte = ConfigList(m_LngIndex)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list of names on every read. Changing the returned list does not rename or
    ''' reorder any language.
    ''' </summary>
    Public ReadOnly Property Languages() As ArrayList
        Get
            Return GetLanguages()
        End Get
    End Property

    ''' <summary>
    ''' Setting this also rewrites the three background flags through SetBackground, so the flags
    ''' and the enum stay in step for WriteConfig.
    ''' </summary>
    Public Property Background() As FLBackground
        Get
            Return m_flbackground
        End Get
        Set(ByVal Value As FLBackground)
            m_flbackground = Value
            SetBackground(m_flbackground)
        End Set
    End Property
    Public Property UnbekParameter() As String
        Get
            Return m_UnbekParameter
        End Get
        Set(ByVal Value As String)
            m_UnbekParameter = Value
        End Set
    End Property

    ''' <summary>
    ''' Changes only the folder used by later WriteConfig and DelLanguage calls. Files already read
    ''' are not reloaded.
    ''' </summary>
    Public WriteOnly Property ConfigPath() As String
        Set(ByVal value As String)
            m_ConfigPath = value
        End Set
    End Property

    ''' <summary>
    ''' SetDefault runs first so that any key missing from the files keeps its default value. With
    ''' Load_exist False, ConfigList stays empty and m_LngTexte is a standalone clsLngtxt that is
    ''' not in ConfigList, so WriteConfig writes no file until AddLanguage has added a language.
    ''' </summary>
    Public Sub New(ByVal ProjectPath As String, ByVal Load_exist As Boolean)
        SetDefault()
        m_ConfigPath = ProjectPath

        If Load_exist Then
            ReadFiles()
            ' Runs after ReadFiles because the flags are only known once config_0.txt has been
            ' parsed. Flag combinations that match no single mode map to Centered.
            GetBackground(m_background_centered, m_background_tiled, m_background_streched)
            ' ValidateProperties switches through every language via LngIndex and leaves
            ' m_LngTexte on the last one. The next line therefore points it back at the first
            ' language.
            ValidateProperties()
            m_LngTexte = ConfigList(0) ' Damit die Werte in den Listen hinzugefügt werden
        End If
    End Sub

    ''' <summary>
    ''' Applies the same reorder to every parallel gallery list so that indexes stay aligned. The
    ''' first ArrayItemsOrder call sorts Indexe in place, so every later call works on the sorted
    ''' selection. The return value is the list of new positions from the last call, on Gallerycode.
    ''' After ValidateProperties all these lists have the same length, so it matches the other
    ''' lists.
    ''' </summary>
    Public Function MoveGallery(ByVal Indexe As ArrayList, ByVal varDirection As Direction) As ArrayList
        For Each lngTexte As clsLngtxt In ConfigList
            ArrayItemsOrder(lngTexte.Galleryname, Indexe, varDirection)
            ArrayItemsOrder(lngTexte.Gallery_text, Indexe, varDirection)
        Next
        MoveGallery = ArrayItemsOrder(Gallerys, Indexe, varDirection)
        MoveGallery = ArrayItemsOrder(Gallerycode, Indexe, varDirection)
    End Function
    Public Sub AddGallery(ByVal Galleryname As String)
        ' Only the current language's names are checked, so a name used in another language is
        ' accepted.
        If m_LngTexte.Galleryname.Contains(Galleryname) Then
            Throw New Exception("Galleryname existiert bereits")
        End If
        ' Each language gets the name as given plus a "no" text, and the shared lists get "no"
        ' placeholders. After the call every parallel list has grown by exactly one entry.
        For Each lngTexte As clsLngtxt In ConfigList
            lngTexte.Galleryname.Add(Galleryname)
            lngTexte.Gallery_text.Add("no")
        Next
        Gallerys.Add("no")
        Gallerycode.Add("no")
    End Sub
    Public Sub DelGallery(ByVal Indexe As ArrayList)
        ' Removes from the last selected index to the first, so each removal cannot shift a
        ' position that is still to be removed. This expects Indexe in ascending order. For
        ' example, with {1,3}, position 3 is removed before position 1.
        For count As Integer = Indexe.Count - 1 To 0 Step -1
            For Each lngTexte As clsLngtxt In ConfigList
                lngTexte.Galleryname.RemoveAt(Indexe(count))
                lngTexte.Gallery_text.RemoveAt(Indexe(count))
            Next
            Gallerys.RemoveAt(Indexe(count))
            Gallerycode.RemoveAt(Indexe(count))
        Next
    End Sub
    ''' <summary>
    ''' The new language is appended, so it is written as config_N.txt with N equal to the old
    ''' count, and it becomes the current language. Without Vorlage all its lists start as they come
    ''' from New clsLngtxt.
    ''' </summary>
    Public Sub AddLanguage(ByVal NeueSprache As String, Optional ByVal Vorlage As String = "")
        If GetLanguages.Contains(NeueSprache) Then
            Throw New Exception("Sprache existiert bereits")
        End If
        ConfigList.Add(New clsLngtxt)
        m_LngTexte = ConfigList(ConfigList.Count - 1) 'Neue Sprache
        m_LngTexte.Language = NeueSprache

        If Vorlage = String.Empty Then Exit Sub 'Nur eine neue Sprache zur Verfügung stellen, falls ohne Vorlage gearbeitet wird
        ' Vorlage must be an existing language name. Otherwise IndexOf returns -1 and the
        ' ConfigList lookup throws, after the new language has already been added.
        Dim varIndex As Integer = GetLanguages.IndexOf(Vorlage)
        Dim lngTexte As clsLngtxt = ConfigList(varIndex)
        ' Clone makes shallow copies of the five lists, so later edits in one language do not
        ' change the template's lists. Button_label is not copied.
        With m_LngTexte
            .Gallery_text = lngTexte.Gallery_text.Clone
            .Galleryname = lngTexte.Galleryname.Clone
            .Hp_menuname = lngTexte.Hp_menuname.Clone
            .Hp_menutext = lngTexte.Hp_menutext.Clone
            .Image_text = lngTexte.Image_text.Clone
        End With
    End Sub
    ''' <summary>
    ''' Languagename must exist, since IndexOf returns -1 otherwise and RemoveAt throws. Deleting
    ''' the last remaining language makes the ConfigList(0) lookup throw.
    ''' </summary>
    Public Sub DelLanguage(ByVal Languagename As String)
        Dim tmpFilename As String
        Dim varIndex As Integer = GetLanguages.IndexOf(Languagename)
        ConfigList.RemoveAt(varIndex)
        m_LngTexte = ConfigList(0)

        'Nun auch noch alle Dateien die spätere Sprachen repräsentieren löschen
        tmpFilename = m_ConfigPath & "\config_" & GetLanguages.Count.ToString & ".txt"
        ' WriteConfig only rewrites config_0 to config_{Count-1}, so the file numbered with the
        ' new count would be left behind and read back as an extra language. For example, with
        ' three languages, deleting one gives a count of 2, and config_2.txt is deleted; the
        ' remaining texts are renumbered by the next WriteConfig.
        If My.Computer.FileSystem.FileExists(tmpFilename) Then
            My.Computer.FileSystem.DeleteFile(tmpFilename)
        End If
    End Sub

    ''' <summary>
    ''' Reorders whole languages in ConfigList, which also changes which config_N file each language
    ''' is saved to. Only MoveUp and MoveDown are handled. The result is the new position of the
    ''' first selected language.
    ''' </summary>
    Public Function ChOrderLng(ByVal Indexe As ArrayList, ByVal varDirection As Direction) As Integer
        Dim varKeys As New ArrayList
        Select Case varDirection
            Case Direction.MoveUp
                varKeys = ArrayItemsOrder(ConfigList, Indexe, Direction.MoveUp)
            Case Direction.MoveDown
                varKeys = ArrayItemsOrder(ConfigList, Indexe, Direction.MoveDown)
        End Select
        Return varKeys(0)
    End Function

    ''' <summary>
    ''' Image_text entries have the form "item:text". Splitting with a limit of 2 cuts at the first
    ''' colon only, so the text itself may contain colons. The first matching entry wins, and the
    ''' result is an empty string when no entry matches.
    ''' </summary>
    Public Function GetPictext(ByVal Item As String) As String
        Dim Value As String = String.Empty
        Dim tmpValue As String
        Dim words() As String
        For Each tmpValue In m_LngTexte.Image_text
            words = Split(tmpValue.ToString, ":", 2)
            If words(0) = Item Then
                Value = words(1)
                Exit For
            End If
        Next
        GetPictext = Value
    End Function
    ''' <summary>
    ''' Removes only the first matching entry. Leaving the loop right after Remove matters, because
    ''' continuing a For Each over an ArrayList that has just been changed throws
    ''' InvalidOperationException.
    ''' </summary>
    Public Sub DelPictext(ByVal Item As String)
        Dim tmpValue As String
        Dim words() As String
        For Each tmpValue In m_LngTexte.Image_text
            words = Split(tmpValue.ToString, ":", 2)
            If words(0) = Item Then
                m_LngTexte.Image_text.Remove(tmpValue)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Blank or whitespace-only texts are not stored. The entry is appended without removing an
    ''' older one for the same item, and GetPictext returns the earliest, so a caller replacing a
    ''' text must call DelPictext first.
    ''' </summary>
    Public Sub SetPictext(ByVal Item As String, ByVal Pictext As String)
        If Trim(Pictext) = String.Empty Then Exit Sub
        m_LngTexte.Image_text.Add(Item & ":" & Pictext)
    End Sub
    ''' <summary>
    ''' Del_unused_PicDesc runs first so that texts for pictures no longer in any gallery are not
    ''' saved. Each language gets its own file, overwritten rather than appended. The shared
    ''' settings are repeated in every file, and the language-specific lists follow them.
    ''' </summary>
    Public Sub WriteConfig(Optional ByVal LicenseCode As String = "")
        Dim tmpPath As String
        Dim varWriter As StreamWriter
        Dim tmpLngTexte As clsLngtxt
        Dim varIndex As Integer

        Del_unused_PicDesc()

        For varIndex = 0 To ConfigList.Count - 1
            tmpPath = m_ConfigPath & "\config_" & varIndex & ".txt"
            ' Code page 1252 matches the encoding ReadFiles uses, so characters outside ASCII read
            ' back unchanged.
            varWriter = My.Computer.FileSystem.OpenTextFileWriter(tmpPath, False, System.Text.Encoding.GetEncoding(1252))
            ' Booleans are stored as "yes" or "no", the only words ReadFiles compares against.
            varWriter.Write(Add_Und("picturedownload=" & Get_Boolean(m_picturedownload)))
            varWriter.Write(Add_Und("hideborder=" & Get_Boolean(m_hideborder)))
            varWriter.Write(Add_Und("gallery_reversed=" & Get_Boolean(m_gallery_reversed)))
            varWriter.Write(Add_Und("favorits=" & Get_Boolean(m_favorits)))
            varWriter.Write(Add_Und("overview=" & Get_Boolean(m_overview)))
            varWriter.Write(Add_Und("videoprev=" & Get_Boolean(m_videoprev)))
            varWriter.Write(Add_Und("nextbutton=" & Get_Boolean(m_nextbutton)))
            varWriter.Write(Add_Und("scrollbutton=" & Get_Boolean(m_scrollbutton)))
            varWriter.Write(Add_Und("search=" & Get_Boolean(m_search)))
            varWriter.Write(Add_Und("background_centered=" & Get_Boolean(m_background_centered)))
            varWriter.Write(Add_Und("background_tiled=" & Get_Boolean(m_background_tiled)))
            varWriter.Write(Add_Und("background_streched=" & Get_Boolean(m_background_streched)))
            varWriter.Write(Add_Und("thumbsize=" & m_thumbsize))
            varWriter.Write(Add_Und("thumbload_effect=" & m_thumbload_effect))
            varWriter.Write(Add_Und("thumbin1line=" & m_thumbin1line))
            varWriter.Write(Add_Und("textwindow_h=" & m_textwindow_h))
            varWriter.Write(Add_Und("textwindow_w=" & m_textwindow_w))
            varWriter.Write(Add_Und("description_h=" & m_description_h))
            varWriter.Write(Add_Und("description_w=" & m_description_w))
            varWriter.Write(Add_Und("fontsize=" & m_fontsize))
            varWriter.Write(Add_Und("menu1_rawcount=" & m_menu1_rawcount))
            varWriter.Write(Add_Und("menu2_rawcount=" & m_menu2_rawcount))
            varWriter.Write(Add_Und("slidetime=" & m_slidetime))
            ' Passing True as Fillno stores an empty string as "no". Without it, Add_Und drops the
            ' whole pair and the default would come back on the next load.
            varWriter.Write(Add_Und("buttoncolor=" & m_buttoncolor, True))
            varWriter.Write(Add_Und("backgroundcolor=" & m_backgroundcolor, True))
            varWriter.Write(Add_Und("backgroundimage=" & m_backgroundimage, True))
            varWriter.Write(Add_Und("fontcolor=" & m_fontcolor, True))
            varWriter.Write(Add_Und("fontbackcolor=" & m_fontbackcolor, True))
            varWriter.Write(Add_Und("b_m_color=" & m_b_m_color, True))
            varWriter.Write(Add_Und("sound=" & m_sound, True))
            varWriter.Write(Add_Und("fontface=" & m_fontface, True))
            ' When LicenseCode is empty, Add_Und drops this pair entirely. ReadFiles recognises
            ' the code key but does not keep its value.
            varWriter.Write(Add_Und("code=" & LicenseCode))

            ' ReadFiles matches the yourcompany_name key but assigns nothing, so after loading,
            ' this property holds the empty default until it is set again.
            varWriter.Write(Add_Und("yourcompany_name=" & Yourcompany_name))

            ' The names are written in ConfigList order, so the Nth name belongs to config_N.txt.
            ' ReadFiles relies on this to name each file's language.
            varWriter.Write(Add_Und("languages=" & Get_AL(GetLanguages)))
            ' The codes are encoded here, one entry per gallery, with "no" kept as is.
            varWriter.Write(Add_Und("gallerycode=" & Get_AL_Code(m_gallerycode)))
            Dim GalleryCount As Integer
            ' Galleries are numbered from 1 in list order. An ArrayList entry is joined with "|",
            ' and a "no" string is written as it is.
            For GalleryCount = 1 To Gallerys.Count
                If Gallerys(GalleryCount - 1).GetType.ToString = "System.Collections.ArrayList" Then
                    varWriter.Write(Add_Und("gallery_" & GalleryCount.ToString & "=" & Get_AL(Gallerys(GalleryCount - 1))))
                Else
                    varWriter.Write(Add_Und("gallery_" & GalleryCount.ToString & "=" & Gallerys(GalleryCount - 1).ToString))
                End If
            Next

            'Die sprachabhängigen Variablen
            tmpLngTexte = ConfigList(varIndex)
            ' Button labels are written without Mask_Und, unlike the lists below.
            varWriter.Write(Add_Und("button_label=" & Get_AL(tmpLngTexte.Button_label)))
            ' Mask_Und replaces "&" and "+" in user texts so that an "&" inside a text cannot end
            ' the &-delimited pair early. For example, "Tom & Jerry" becomes "Tom %26 Jerry".
            varWriter.Write(Add_Und("galleryname=" & Mask_Und(Get_AL(tmpLngTexte.Galleryname))))
            varWriter.Write(Add_Und("gallery_text=" & Mask_Und(Get_AL(tmpLngTexte.Gallery_text))))
            varWriter.Write(Add_Und("image_text=" & Mask_Und(Get_AL(tmpLngTexte.Image_text))))

            varWriter.Write(Add_Und("hp_menuname=" & Mask_Und(Get_AL(tmpLngTexte.Hp_menuname))))
            varWriter.Write(Add_Und("hp_menutext=" & Mask_Und(Get_AL(tmpLngTexte.Hp_menutext))))

            ' The unknown pairs read from config_0.txt are appended unchanged to every language
            ' file, not only to the first.
            varWriter.Write(m_UnbekParameter)
            varWriter.Close()
        Next
    End Sub

    ''' <summary>
    ''' Moves menu entries in every language, keeping each language's Hp_menuname and Hp_menutext
    ''' lists aligned. It returns the new positions from the last language's Hp_menutext, or an
    ''' empty list when ConfigList is empty.
    ''' </summary>
    Public Function MoveHpmenu(ByVal Indexe As ArrayList, ByVal varDirection As Direction) As ArrayList
        Dim tmpKeys As New ArrayList
        For Each lngTexte As clsLngtxt In ConfigList
            ArrayItemsOrder(lngTexte.Hp_menuname, Indexe, varDirection)
            tmpKeys = ArrayItemsOrder(lngTexte.Hp_menutext, Indexe, varDirection)
        Next
        MoveHpmenu = tmpKeys
    End Function
    ''' <summary>
    ''' Sorts Indexe in place, so the caller's list is changed. It takes out the selected items in
    ''' ascending order, removes them from the last to the first, and reinserts them at their
    ''' targets. It returns their new positions. For MoveUp on [A,B,C,D] with {1,3}: queue B,D
    ''' leaves [A,C]; B goes to 0 giving [B,A,C], then D goes to 2 giving [B,A,D,C], and the result
    ''' is {0,2}.
    ''' </summary>
    Public Function ArrayItemsOrder(ByRef sArray As ArrayList, ByVal Indexe As ArrayList, ByVal varDirection As Direction) As ArrayList
        Dim Queuearray As New Queue
        Dim KeyArray As New ArrayList
        Dim Counter As Integer
        Dim varIndex As Integer
        Indexe.Sort()
        For Counter = 0 To Indexe.Count - 1
            Queuearray.Enqueue(sArray(Indexe(Counter)))
        Next
        For Counter = Indexe.Count - 1 To 0 Step -1
            sArray.RemoveAt(Indexe.Item(Counter))
        Next

        Select Case varDirection
            Case Direction.MoveTop
                sArray.InsertRange(0, Queuearray)
                For Counter = 0 To Indexe.Count - 1
                    KeyArray.Add(Counter)
                Next
            Case Direction.MoveBottom
                sArray.InsertRange(sArray.Count, Queuearray)
                ' After InsertRange the moved block fills the last Indexe.Count positions, so
                ' those positions are returned. For example, 2 items in a list of 5 give {3,4}.
                For Counter = sArray.Count - Indexe.Count To sArray.Count - 1
                    KeyArray.Add(Counter)
                Next
            Case Direction.MoveUp
                For Counter = 0 To Indexe.Count - 1
                    varIndex = Indexe(Counter) - 1
                    ' Keeps items already at the top from passing one another. With {0,1}, the
                    ' first target of -1 becomes 0 and the second target of 0 becomes 1, so the
                    ' order stays unchanged.
                    If varIndex < Counter Then varIndex = Counter
                    sArray.Insert(varIndex, Queuearray.Dequeue)
                    KeyArray.Add(varIndex)
                Next
            Case Direction.MoveDown
                For Counter = 0 To Indexe.Count - 1
                    varIndex = Indexe(Counter) + 1
                    ' Limits the target to the end of the shortened list. For MoveDown on
                    ' [A,B,C,D] with {0,2}: removing leaves [B,D], A goes to 1 giving [B,A,D],
                    ' then C's target 3 equals the count and C is appended, giving [B,A,D,C] and
                    ' {1,3}.
                    If varIndex > sArray.Count Then varIndex = sArray.Count
                    sArray.Insert(varIndex, Queuearray.Dequeue)
                    KeyArray.Add(varIndex)
                Next
        End Select
        ArrayItemsOrder = KeyArray
    End Function
    ''' <summary>
    ''' Works like the ArrayList overload, but takes the indexes in the order the ListView
    ''' collection gives them, without sorting.
    ''' </summary>
    Public Function ArrayItemsOrder(ByRef sArray As ArrayList, ByVal Indexe As ListView.SelectedIndexCollection, ByVal varDirection As Direction) As ArrayList
        Dim Queuearray As New Queue
        Dim KeyArray As New ArrayList
        Dim Counter As Integer
        Dim varIndex As Integer

        For Counter = 0 To Indexe.Count - 1
            Queuearray.Enqueue(sArray(Indexe(Counter)))
        Next
        For Counter = Indexe.Count - 1 To 0 Step -1
            sArray.RemoveAt(Indexe.Item(Counter))
        Next

        Select Case varDirection
            Case Direction.MoveTop
                sArray.InsertRange(0, Queuearray)
                For Counter = 0 To Indexe.Count - 1
                    KeyArray.Add(Counter)
                Next
            Case Direction.MoveBottom
                sArray.InsertRange(sArray.Count, Queuearray)
                For Counter = sArray.Count - Indexe.Count To sArray.Count - 1
                    KeyArray.Add(Counter)
                Next
            Case Direction.MoveUp
                For Counter = 0 To Indexe.Count - 1
                    varIndex = Indexe(Counter) - 1
                    If varIndex < Counter Then varIndex = Counter
                    sArray.Insert(varIndex, Queuearray.Dequeue)
                    KeyArray.Add(varIndex)
                Next
            Case Direction.MoveDown
                For Counter = 0 To Indexe.Count - 1
                    varIndex = Indexe(Counter) + 1
                    If varIndex > sArray.Count Then varIndex = sArray.Count
                    sArray.Insert(varIndex, Queuearray.Dequeue)
                    KeyArray.Add(varIndex)
                Next
        End Select
        ArrayItemsOrder = KeyArray
    End Function

    ''' <summary>
    ''' Reads every non-empty config_*.txt in m_ConfigPath, in numeric order. Each file becomes one
    ''' clsLngtxt in ConfigList. Shared settings, gallery contents and unknown keys come only from
    ''' the first file, and every file supplies its own language texts.
    ''' </summary>
    Private Sub ReadFiles()
        Dim Paramterlist As String() = Nothing
        Dim tmpParameter As Boolean = False
        Dim varList As New ArrayList
        Dim ConfigText As String = String.Empty
        Dim varValue As String = String.Empty
        Dim varKey As String = String.Empty
        Dim Lngcount As Integer = -1
        Dim varFilename As String
        Dim varFileInfo As System.IO.FileInfo
        Dim varCollection As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim Indexe As Integer
        Dim varList2 As ArrayList
        Dim tmpIndexe As Integer
        Dim endIndexe As Integer
        Try
            varCollection = My.Computer.FileSystem.GetFiles(m_ConfigPath, FileIO.SearchOption.SearchTopLevelOnly, "config_*.txt")
        Catch ex As Exception
            Throw ex
        End Try

        Dim ConfigFiles As New ArrayList
        For Each line As String In varCollection
            varFileInfo = My.Computer.FileSystem.GetFileInfo(line)
            ' Files of zero length are skipped, so they do not count as a language. The files
            ' after a skipped one take the next language position.
            If Not varFileInfo.Length = 0 Then
                ConfigFiles.Add(line)
            End If
        Next
        'In number order (config_2 before config_10): the folder listing is not sorted on every system
        ConfigFiles = New ArrayList(ConfigFiles.ToArray.OrderBy(Function(f) f.ToString.Length).ThenBy(Function(f) f.ToString).ToArray)
        ' The message reports that no usable configuration file was found, so the constructor
        ' fails instead of producing an empty project.
        If ConfigFiles.Count = 0 Then  'Datei fehlerhaft
            Throw New Exception("Fehler beim Einlesend er Projektdaten")
        End If
        For Each varFilename In ConfigFiles
            Lngcount += 1
            ConfigText = My.Computer.FileSystem.ReadAllText(varFilename, System.Text.Encoding.GetEncoding(1252))
            varList2 = New ArrayList
            Do
                ' Collects the text between each pair of "&" characters, skipping the line breaks
                ' between pairs. For "&a=1&" + CRLF + "&b=2&", the first pair is at 1 and 5 and
                ' Substring(1,3) gives "a=1". The next pair is at 8 and 12 and gives "b=2". Then
                ' InStr returns 0 and the loop ends. A final "&" with no partner makes endIndexe 0
                ' and is dropped.
                Indexe = InStr(Indexe + 1, ConfigText, "&")
                endIndexe = InStr(Indexe + 1, ConfigText, "&")
                If Indexe > endIndexe OrElse Indexe = 0 Then Exit Do
                varKey = ConfigText.Substring(Indexe, endIndexe - Indexe - 1)
                Indexe = endIndexe
                varList2.Add(varKey)
            Loop

            If Lngcount = 0 Then
                '1. Lauf alle Variablen einlesen, die undefinierten Sprachabhängig sind
                '2. Alle Gemeinsamen herausnehmen
                '3. Dann die Sprachabhängigen sortieren und in die Arraylist aufnehmen

                For tmpIndexe = 0 To varList2.Count - 1 'Universalvariablen einlesen basierend auf Config_0
                    Paramterlist = Split(varList2.Item(tmpIndexe), "=", 2)
                    tmpParameter = True
                    ' Each setting only accepts the word that differs from its SetDefault value.
                    ' For example, favorits changes only on "no", and any other text leaves the
                    ' default.
                    Select Case Paramterlist(0)
                        Case "picturedownload"
                            If Paramterlist(1) = "yes" Then m_picturedownload = True
                        Case "hideborder"
                            If Paramterlist(1) = "yes" Then m_hideborder = True
                        Case "gallery_reversed"
                            If Paramterlist(1) = "yes" Then m_gallery_reversed = True
                        Case "favorits"
                            If Paramterlist(1) = "no" Then m_favorits = False
                        Case "overview"
                            If Paramterlist(1) = "yes" Then m_overview = True
                        Case "nextbutton"
                            If Paramterlist(1) = "yes" Then m_nextbutton = True
                        Case "scrollbutton"
                            If Paramterlist(1) = "yes" Then m_scrollbutton = True
                        Case "search"
                            If Paramterlist(1) = "yes" Then m_search = True
                        Case "videoprev"
                            If Paramterlist(1) = "yes" Then m_videoprev = True
                        Case "background_centered"
                            If Paramterlist(1) = "no" Then m_background_centered = False
                        Case "background_tiled"
                            If Paramterlist(1) = "yes" Then m_background_tiled = True
                        Case "background_streched"
                            If Paramterlist(1) = "yes" Then m_background_streched = True
                        Case "thumbsize"
                            ' Integer.Parse throws FormatException on a non-numeric value, and
                            ' that aborts the whole load.
                            m_thumbsize = Integer.Parse(Paramterlist(1))
                        Case "thumbload_effect"
                            m_thumbload_effect = Integer.Parse(Paramterlist(1))
                        Case "thumbin1line"
                            m_thumbin1line = Integer.Parse(Paramterlist(1))
                        Case "textwindow_h"
                            m_textwindow_h = Integer.Parse(Paramterlist(1))
                        Case "textwindow_w"
                            m_textwindow_w = Integer.Parse(Paramterlist(1))
                        Case "description_h"
                            m_description_h = Integer.Parse(Paramterlist(1))
                        Case "description_w"
                            m_description_w = Integer.Parse(Paramterlist(1))
                        Case "fontsize"
                            m_fontsize = Integer.Parse(Paramterlist(1))
                        Case "menu1_rawcount"
                            m_menu1_rawcount = Integer.Parse(Paramterlist(1))
                        Case "menu2_rawcount"
                            m_menu2_rawcount = Integer.Parse(Paramterlist(1))
                        Case "slidetime"
                            m_slidetime = Integer.Parse(Paramterlist(1))
                        Case "buttoncolor"
                            m_buttoncolor = Paramterlist(1)
                        Case "backgroundcolor"
                            m_backgroundcolor = Paramterlist(1)
                        Case "backgroundimage"
                            m_backgroundimage = Paramterlist(1)
                        Case "fontcolor"
                            m_fontcolor = Paramterlist(1)
                        Case "fontbackcolor"
                            m_fontbackcolor = Paramterlist(1)
                        Case "b_m_color"
                            m_b_m_color = Paramterlist(1)
                        Case "sound"
                            m_sound = Paramterlist(1)
                        Case "fontface"
                            m_fontface = Paramterlist(1)
                        ' These keys are recognised and removed from the list but not stored, so
                        ' they never reach m_UnbekParameter.
                        Case "yourcompany_name"
                        Case "email"
                        Case "code"
                        Case "languages"
                            ' Language names are matched to files by position further down.
                            varList.AddRange(Split(Paramterlist(1), "|"))
                        Case "gallerycode"
                            For Each tmpValue As String In Split(Paramterlist(1), "|")
                                ' Every entry except "no" goes through DeKodieren, which returns
                                ' text it cannot decode unchanged.
                                If Not tmpValue = "no" Or tmpValue = String.Empty Then
                                    m_gallerycode.Add(DeKodieren(tmpValue))
                                Else
                                    m_gallerycode.Add("no")
                                End If
                            Next
                        Case Else
                            tmpParameter = False
                    End Select
                    ' Recognised entries are blanked so that sorting groups all empty strings at
                    ' the front, where a single RemoveRange drops them.
                    If tmpParameter Then
                        varList2.Item(tmpIndexe) = String.Empty
                    End If
                Next

                'Galleryname einlesen
                varList2.Sort()
                ' LastIndexOf returns -1 when nothing is blank, so the count is 0 and nothing is
                ' removed.
                varList2.RemoveRange(0, varList2.LastIndexOf(String.Empty) + 1)
                For tmpIndexe = 0 To varList2.Count - 1
                    Paramterlist = Split(varList2.Item(tmpIndexe), "=", 2)
                    ' Turns gallery_N into N padded to three digits, so that the string sort
                    ' follows the numbers: gallery_2 becomes "002" and sorts before "010". Keys
                    ' such as gallery_text leave a non-numeric remainder and stay unchanged.
                    varValue = Replace(Paramterlist(0), "gallery_", "")
                    If IsNumeric(varValue) Then
                        While varValue.Length < 3 'sortierbar machen
                            varValue = "0" & varValue
                        End While
                        varList2.Item(tmpIndexe) = varValue & "=" & Paramterlist(1)
                    End If
                Next
                ' Galleries are added in sorted order, not at their number, so gaps close up:
                ' gallery_1 and gallery_3 end up at indexes 0 and 1.
                varList2.Sort() 'Durch die Sortierung werden die Werte auch sortiert
                For tmpIndexe = 0 To varList2.Count - 1
                    Paramterlist = Split(varList2.Item(tmpIndexe), "=", 2)
                    If IsNumeric(Paramterlist(0)) Then
                        If Paramterlist(1) = "no" Then
                            Gallerys.Add("no")
                        Else
                            Dim varGallery As New ArrayList
                            varGallery.AddRange(Split(Paramterlist(1), "|"))
                            Gallerys.Add(varGallery)
                        End If
                        varList2.Item(tmpIndexe) = String.Empty
                    End If
                Next
                varList2.Sort()
                varList2.RemoveRange(0, varList2.LastIndexOf(String.Empty) + 1)
            End If
            ' Every file, including the first, gets a new clsLngtxt that becomes the current
            ' language while its texts are read.
            ConfigList.Add(New clsLngtxt)
            m_LngTexte = ConfigList(ConfigList.Count - 1)

            For tmpIndexe = 0 To varList2.Count - 1 'Spracheinstellungen einlesen
                Paramterlist = Split(varList2.Item(tmpIndexe), "=", 2)

                tmpParameter = True
                ' When the languages list has fewer names than there are files, the extra files
                ' get a placeholder name. The name is set inside this loop, so a file with no
                ' remaining entries leaves Language unassigned.
                If Lngcount > varList.Count - 1 Then
                    m_LngTexte.Language = "Lang. undefined"
                Else
                    m_LngTexte.Language = varList(Lngcount)
                End If
                ' Reverses Mask_Und before splitting on "|", so restored characters do not affect
                ' the split.
                Paramterlist(1) = Unmask_Und(Paramterlist(1))

                Select Case Paramterlist(0)
                    Case "button_label"
                        ' AddRange appends, so a key that appears twice in one file adds both
                        ' lists of values.
                        m_LngTexte.Button_label.AddRange(Split(Paramterlist(1), "|"))
                    Case "galleryname"
                        m_LngTexte.Galleryname.AddRange(Split(Paramterlist(1), "|"))
                    Case "gallery_text"
                        m_LngTexte.Gallery_text.AddRange(Split(Paramterlist(1), "|"))
                    Case "image_text"
                        m_LngTexte.Image_text.AddRange(Split(Paramterlist(1), "|"))
                    Case "hp_menuname"
                        m_LngTexte.Hp_menuname.AddRange(Split(Paramterlist(1), "|"))
                    Case "hp_menutext"
                        m_LngTexte.Hp_menutext.AddRange(Split(Paramterlist(1), "|"))
                    Case Else
                        tmpParameter = False
                End Select
                If tmpParameter Then
                    varList2.Item(tmpIndexe) = String.Empty
                End If
            Next
            ' Whatever is left after removing the blanks consists of keys that neither pass
            ' recognised.
            varList2.Sort()
            varList2.RemoveRange(0, varList2.LastIndexOf(String.Empty) + 1)

            If Lngcount = 0 Then
                ' Only the first file's unknown pairs are kept. Add_Und wraps each pair in "&"
                ' again so WriteConfig can write it back unchanged. A pair whose value is empty
                ' returns an empty string and is lost.
                For tmpIndexe = 0 To varList2.Count - 1
                    m_UnbekParameter += Add_Und(varList2(tmpIndexe)) & vbNewLine
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Gives every setting a starting value, so a project created without loading is complete. It
    ''' also means any key missing from config_0.txt keeps these values.
    ''' </summary>
    Private Sub SetDefault()
        'Default Werte aus dem Gallerytrainer
        m_picturedownload = False
        m_hideborder = False
        m_gallery_reversed = False
        m_favorits = True
        m_overview = False
        m_videoprev = False
        m_nextbutton = False
        m_scrollbutton = False
        m_search = False
        m_thumbsize = 100
        m_thumbload_effect = 1
        m_thumbin1line = 5
        m_textwindow_h = 300
        m_textwindow_w = 400
        m_fontsize = 12
        m_menu1_rawcount = 5
        m_menu2_rawcount = 5
        m_description_h = 50
        m_description_w = 200
        m_slidetime = 3
        m_buttoncolor = "0xDCDCDC"
        m_backgroundcolor = "0xDCDCDC"
        m_backgroundimage = "no"
        m_fontcolor = "0x000000"
        m_fontbackcolor = "0xDCDCDC"
        m_b_m_color = "0xF5F5F5"
        m_sound = "no"
        m_fontface = "Arial, Verdana , Helvetica ,_sans"
        m_yourcompany_name = String.Empty

        m_UnbekParameter = String.Empty

        'für Default-Werte über setBackground
        GetBackground(True, False, False)
        ' The enum and the flags are set separately here. The tiled and stretched flags keep their
        ' Boolean default of False, which matches Centered.
        m_background_centered = True
    End Sub
    ''' <summary>
    ''' The order matches ConfigList and therefore the config_N numbering.
    ''' </summary>
    Private Function GetLanguages() As ArrayList
        Dim Gallerylisting As New ArrayList
        For Each lngtexte As clsLngtxt In ConfigList
            Gallerylisting.Add(lngtexte.Language)
        Next
        GetLanguages = Gallerylisting
    End Function
    ''' <summary>
    ''' Brings all gallery lists to one length, the largest of Gallerys.Count and any language's
    ''' Galleryname.Count. Missing names are filled with "UNDEFINED", and missing shared entries and
    ''' texts with "no". Surplus codes and texts are cut off. For example, if names have counts 3
    ''' and 2 and Gallerys has 4, every list ends at 4. Each language's menu name and text lists are
    ''' also padded to equal length.
    ''' </summary>
    Private Sub ValidateProperties()
        Dim maxIndexe As Integer = 0
        For counter As Integer = 0 To ConfigList.Count - 1
            ' Switching through LngIndex makes LngTexte point at each language in turn. The side
            ' effect is that m_LngTexte ends at the last language.
            LngIndex = counter
            If maxIndexe < LngTexte.Galleryname.Count Then maxIndexe = LngTexte.Galleryname.Count
        Next

        If Gallerys.Count > maxIndexe Then maxIndexe = Gallerys.Count

        'Undefined Sprachvariablen füllen
        For counter As Integer = 0 To ConfigList.Count - 1
            LngIndex = counter
            While LngTexte.Galleryname.Count < maxIndexe
                LngTexte.Galleryname.Add("UNDEFINED")
            End While
        Next
        'Undefined Universalvariablen füllen
        While maxIndexe > Gallerys.Count
            Gallerys.Add("no")
        End While
        While maxIndexe > m_gallerycode.Count
            m_gallerycode.Add("no")
        End While
        While m_gallerycode.Count > maxIndexe ' Change in Version 1.3
            m_gallerycode.RemoveAt(m_gallerycode.Count - 1)
        End While

        'Kontrolle der gesamten Werte
        For counter As Integer = 0 To ConfigList.Count - 1
            LngIndex = counter
            While maxIndexe > LngTexte.Gallery_text.Count
                LngTexte.Gallery_text.Add("no")
            End While
            While LngTexte.Gallery_text.Count > maxIndexe ' Change in Version 1.3
                LngTexte.Gallery_text.RemoveAt(LngTexte.Gallery_text.Count - 1)
            End While
            While LngTexte.Hp_menuname.Count > LngTexte.Hp_menutext.Count
                LngTexte.Hp_menutext.Add("no")
            End While
            While LngTexte.Hp_menutext.Count > LngTexte.Hp_menuname.Count
                LngTexte.Hp_menuname.Add("UNDEFINED")
            End While
        Next
    End Sub

    ''' <summary>
    ''' Sets exactly one flag to True. A value outside the enum leaves all three flags unchanged.
    ''' </summary>
    Private Sub SetBackground(ByVal Verhalten As FLBackground)
        Select Case Verhalten
            Case FLBackground.Centered
                m_background_centered = True
                m_background_tiled = False
                m_background_streched = False
            Case FLBackground.Tiled
                m_background_centered = False
                m_background_tiled = True
                m_background_streched = False
            Case FLBackground.Streched
                m_background_centered = False
                m_background_tiled = False
                m_background_streched = True
        End Select
    End Sub
    ''' <summary>
    ''' Only a combination with exactly one flag set maps to its mode. Anything else, such as both
    ''' centered and tiled, or none at all, yields Centered, while the flags themselves stay as they
    ''' were read.
    ''' </summary>
    Private Sub GetBackground(ByVal Centered As Boolean, ByVal Tiled As Boolean, ByVal Streched As Boolean)
        If Centered And Not Tiled And Not Streched Then
            m_flbackground = FLBackground.Centered
        ElseIf Not Centered And Tiled And Not Streched Then
            m_flbackground = FLBackground.Tiled
        ElseIf Not Centered And Not Tiled And Streched Then
            m_flbackground = FLBackground.Streched
        Else 'Falls kein einziges bekanntes Verhalten vorliegt werden die Background- Eigenschaften sauber gesetzt.
            m_flbackground = FLBackground.Centered
        End If
    End Sub
    ''' <summary>
    ''' Turns key=value into "&amp;key=value&amp;" plus a line break, the form ReadFiles scans for.
    ''' An empty value drops the pair, unless Fillno stores it as "no". Trailing "|" characters are
    ''' stripped, because Get_AL always ends with one. For example, "languages=de|en|" becomes
    ''' "&amp;languages=de|en&amp;".
    ''' </summary>
    Private Function Add_Und(ByVal Parameter As String, Optional ByVal Fillno As Boolean = False) As String
        Add_Und = String.Empty
        If Right(Parameter, 1) = "=" Then
            If Fillno Then
                Parameter = Parameter & "no"
            Else
                Exit Function
            End If
        End If

        Do While Parameter.EndsWith("|")
            Parameter = Parameter.Remove(Parameter.Length - 1, 1)
        Loop

        Add_Und = "&" & Parameter & "&" & vbNewLine
    End Function
    Private Function Get_Boolean(ByVal Eigenschaft As Boolean) As String
        If Eigenschaft Then
            Get_Boolean = "yes"
        Else
            Get_Boolean = "no"
        End If
    End Function
    ''' <summary>
    ''' Joins the items with "|" and leaves a trailing "|", which Add_Und later removes. Each item
    ''' is converted to String through the typed loop variable.
    ''' </summary>
    Private Function Get_AL(ByVal Al As ArrayList) As String
        Dim Value As String
        Dim Rückgabe As String = String.Empty
        For Each Value In Al
            Rückgabe = Rückgabe & Value & "|"
        Next
        Get_AL = Rückgabe
    End Function
    ''' <summary>
    ''' Like Get_AL, but each gallery code is encoded with Kodieren. Empty and "no" entries are both
    ''' written as "no".
    ''' </summary>
    Private Function Get_AL_Code(ByVal Al As ArrayList) As String
        Dim Value As String
        Dim Rückgabe As String = String.Empty
        For Each Value In Al
            If Not Value = "no" And Not Value = String.Empty Then
                Value = Kodieren(Value)
            Else
                Value = "no"
            End If
            Rückgabe = Rückgabe & Value & "|"
        Next
        Get_AL_Code = Rückgabe
    End Function
    ''' <summary>
    ''' Only "&amp;" and "+" are replaced. Unmask_Und undoes exactly these two replacements when the
    ''' file is read.
    ''' </summary>
    Private Function Mask_Und(ByVal Text As String) As String
        Text = Replace(Text, "&", "%26")
        Text = Replace(Text, "+", "%2B")

        Mask_Und = Text
    End Function
    Private Function Unmask_Und(ByVal Text As String) As String
        Text = Replace(Text, "%26", "&")
        Text = Replace(Text, "%2B", "+")

        Unmask_Und = Text
    End Function

    ''' <summary>
    ''' For each language, removes the picture texts that are empty or whose item name is not found
    ''' in any gallery's item list. Entries to remove are queued first and removed after the inner
    ''' For Each ends, because changing Image_text while it is being enumerated would throw.
    ''' </summary>
    Public Sub Del_unused_PicDesc()
        Dim Zeichenkette As String
        Dim tmpIndexe As Integer
        Dim words() As String
        Dim BilderImOrdner As New Queue
        Dim Ordnerorder As New ArrayList
        Dim varParameter As clsLngtxt
        Dim belegt As Boolean
        For Each varParameter In ConfigList
            For Each Zeichenkette In varParameter.Image_text
                belegt = False
                words = Split(Zeichenkette.ToString, ":", 2)
                If words(1) <> String.Empty Then
                    For tmpIndexe = 0 To m_Gallerys.Count - 1
                        Try
                            ' The cast is wrapped in Try because entries that are the string "no"
                            ' are not ArrayLists, and the exception is caught so the scan
                            ' continues.
                            Ordnerorder = CType(m_Gallerys(tmpIndexe), ArrayList)
                        Catch ex As Exception
                        End Try
                        If Ordnerorder.Contains(words(0)) Then belegt = True
                    Next
                Else
                    belegt = False
                End If
                If belegt = False Then BilderImOrdner.Enqueue(Zeichenkette)
            Next
            ' The loop bound is read once at the start, so the queue is fully drained for each
            ' language before the next one starts filling it.
            For tmpIndexe = 0 To BilderImOrdner.Count - 1
                varParameter.Image_text.Remove(BilderImOrdner.Dequeue)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds Gallerykey1 to the character code at even positions and Gallerykey2 at odd positions,
    ''' then concatenates the decimal sums. For example, "ab" gives 97+172=269 and 98+831=929, which
    ''' makes "269929".
    ''' </summary>
    Public Function Kodieren(ByVal PW As String) As String
        Dim acts As Integer
        Dim encPW As String = String.Empty
        Dim tmpByte As Integer
        For acts = 0 To PW.Length - 1
            If acts Mod 2 = 0 Then
                tmpByte = Gallerykey1
            Else
                tmpByte = Gallerykey2
            End If
            encPW = encPW & (Asc(PW(acts)) + tmpByte).ToString
        Next

        Kodieren = encPW
    End Function
    ''' <summary>
    ''' Reverses Kodieren by reading groups of three digits and subtracting the key for each group's
    ''' position. For example, "269929" gives 269-172=97 ("a") and 929-831=98 ("b"). Text that is
    ''' not numeric, or that fails to parse or convert, is returned unchanged.
    ''' </summary>
    Public Function DeKodieren(ByVal encText As String) As String
        Dim acti As Integer
        Dim decText As String = String.Empty
        Dim tmpByte As Integer
        DeKodieren = String.Empty
        If IsNumeric(encText) Then
            Try
                For acti = 1 To encText.Length Step 3
                    If (acti - 1) / 3 Mod 2 = 0 Then
                        tmpByte = Gallerykey1
                    Else
                        tmpByte = Gallerykey2
                    End If
                    decText = decText & Chr(Integer.Parse(Mid(encText, acti, 3)) - tmpByte)
                Next
            Catch ex As Exception
                decText = encText
            End Try
        Else
            decText = encText
        End If

        DeKodieren = decText
    End Function
End Class
