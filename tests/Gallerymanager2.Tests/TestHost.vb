Imports System.Reflection
Imports Gallerymanager2

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's main form as the program does (its default instance, shown), on a fresh
''' settings folder and project root, and drives its controls.
''' </summary>
Public Module TestHost
    Public Root As String
    Public SettingsFile As String

    ''' <summary>
    ''' Writes Usersettings.xml with the language file, the project root and Extra (more sections
    ''' inside Usersettings), then shows the default frmmain.
    ''' </summary>
    Public Function StartMain(Optional ByVal Language As String = "LangENG.xml", Optional ByVal Extra As String = "", Optional ByVal RootPath As String = Nothing) As frmmain
        Dim home As String = Path.Combine(Path.GetTempPath(), "gm2test_" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
        Directory.CreateDirectory(Path.Combine(home, "Gallerymanager", "2.0"))
        SettingsFile = Path.Combine(home, "Gallerymanager", "2.0", "Usersettings.xml")
        Root = Path.Combine(home, "projects")
        If RootPath Is Nothing Then RootPath = Root
        File.WriteAllText(SettingsFile, "<?xml version=""1.0"" encoding=""utf-8""?><Usersettings><Global>" &
            "<LanguageFileName>" & Language & "</LanguageFileName><Projectrootpath>" & RootPath & "</Projectrootpath>" &
            "</Global><Flash_Buttonlabels /><Projects /><FTP />" & Extra & "</Usersettings>")
        Return ShowMain()
    End Function

    ''' <summary>
    ''' Shows the default frmmain on the settings as they stand.
    ''' </summary>
    Public Function ShowMain() As frmmain
        Dim form As frmmain = Global.Gallerymanager2.My.MyProject.Forms.frmmain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Closes the form (which saves the project and the settings) and drops the default instance.
    ''' </summary>
    Public Sub CloseMain(ByVal Form As frmmain)
        Form.Close()
        Form.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as a user action would.
    ''' </summary>
    Public Sub Raise(ByVal Target As Object, ByVal EventName As String, Optional ByVal Pump As Boolean = True, Optional ByVal Args As EventArgs = Nothing)
        Dim method As MethodInfo = Target.GetType.GetMethod("On" & EventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        method.Invoke(Target, {If(Args, EventArgs.Empty)})
        If Pump Then Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers every modal dialog that opens while Action runs with Handler, and returns how many
    ''' were answered.
    ''' </summary>
    Public Function Answering(ByVal Handler As Action(Of Form), ByVal Action As Action) As Integer
        Dim count As Integer = 0
        Dim seen As New List(Of Form)
        Dim shown As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        ' A dialog is answered one tick after it shows, once its own message loop runs.
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso f.Visible AndAlso Not shown.Contains(f) Then
                                           shown.Add(f)
                                           Exit For
                                       ElseIf f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                                           seen.Add(f)
                                           count += 1
                                           ' Posted, so the tick ends first and the dialogs the
                                           ' handler opens are answered too.
                                           f.BeginInvoke(New Action(Sub() Handler(f)))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            Action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Handler for Answering: message boxes get Result, the input dialog gets Text and apply.
    ''' </summary>
    Public Function Reply(ByVal Result As DialogResult, Optional ByVal Text As String = "") As Action(Of Form)
        Return Sub(f As Form)
                   If TypeOf f Is Inputdialog Then
                       CType(f, Inputdialog).txtInput_NT.Text = Text
                       Raise(CType(f, Inputdialog).cmbapply, "Click", False)
                   Else
                       f.DialogResult = Result
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' Handler for Answering: types FileName into a file dialog and opens it.
    ''' </summary>
    Public Function PickFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(f As Form)
                   f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   Raise(f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open"), "Click", False)
               End Sub
    End Function

    ''' <summary>
    ''' Handler for Answering: chooses Folder in a folder dialog.
    ''' </summary>
    Public Function PickFolder(ByVal Folder As String) As Action(Of Form)
        Return Sub(f As Form)
                   ' The dialog form knows its FolderBrowserDialog, which hands on SelectedPath.
                   Dim owner As FieldInfo = f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(x) GetType(CommonDialog).IsAssignableFrom(x.FieldType))
                   CType(owner.GetValue(f), FolderBrowserDialog).SelectedPath = Folder
                   Raise(f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK"), "Click", False)
               End Sub
    End Function

    ''' <summary>
    ''' Handler for Answering: chooses Colour in the colour picker.
    ''' </summary>
    Public Function PickColour(ByVal Colour As Color) As Action(Of Form)
        Return Sub(f As Form)
                   CType(f, ColorPickerForm).Preview.BackColor = Colour
                   Raise(CType(f, ColorPickerForm).btnOK, "Click", False)
               End Sub
    End Function

    Public Function NewPicture(ByVal Name As String, ByVal Width As Integer, ByVal Height As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "gm2pic_" & Guid.NewGuid.ToString("N"), Name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using picture As New Bitmap(Width, Height)
            picture.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    Public Function ReadConfig(ByVal Project As String, Optional ByVal Index As Integer = 0) As String
        Return File.ReadAllText(Path.Combine(Root, Project, "gallerydata", "config_" & Index & ".txt"), Text.Encoding.GetEncoding(1252))
    End Function
End Module

Public Module FormParts
    ''' <summary>
    ''' The project and language lists, private controls of the tool strip.
    ''' </summary>
    Public Function ProjectList(ByVal Form As frmmain) As ToolStripComboBox
        Return ToolCombo(Form, "ts_cboproject_NT")
    End Function

    Public Function LanguageList(ByVal Form As frmmain) As ToolStripComboBox
        Return ToolCombo(Form, "ts_cbolang_NT")
    End Function

    Private Function ToolCombo(ByVal Form As frmmain, ByVal Name As String) As ToolStripComboBox
        Return CType(GetType(frmmain).GetField("_" & Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Form), ToolStripComboBox)
    End Function

    Public Function Texts(ByVal Items As IEnumerable) As String()
        Return Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray
    End Function
End Module
