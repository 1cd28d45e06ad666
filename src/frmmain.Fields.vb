Imports System.Drawing.Image
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Net.FtpWebRequest
Imports Resample
Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' Field initializers run after MyBase.New and before InitializeComponent, so the paths
        ' below are already set for designer code.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    '-> Form overrides dispose to clean up the component list.

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no disposable components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Variablen "

#Region " normale Variablen "

    '3 normale Variablen:
    Protected Designslist As New ArrayList
    Protected ftpAbort As Boolean = False 'If True interrupt Upload
    Protected ThumbList As New clsThumbslist   '100714


#End Region

#Region " Dateinamen "

    '=== Dateinamen
    Protected PicFLV As String = "$flvpreview$.jpg" 'Dateiname for currently selected FLV in single gallery image Tooltip 290811

    '110717
    Protected CodedDatei As String = "$coded$.jpg" 'Dateiname für verschlüsseltes Image

#End Region


#Region " ganz allgemein "

    Private SelProjekt As String = String.Empty

#End Region

#End Region

#Region " WebBrowser various variables "

    '   110915
    Private Configpath As String = String.Empty

    Private URLOnlineHelp As String = "http://www.vendor-site.example/php/onlinehelp.php"

    Private URLVersionCheck As String = "http://www.vendor-site.example/php/versioncheck.php"
    '/WebBrowser various variables

#End Region

#Region "NEW VARIABLES 120806"
    '130103
    Public GallFolder As String = "\gallerydata"

    '110319
    Public SharedFolder As String = GallFolder + "\shared"

    Private Name_Version As String = "\Gallerymanager\2.0"

    Private Main_Title As String = "Gallerymanager 2.0"

    '110125
    Public MyAppPath As String = Application.StartupPath
    '/NEW VARIABLES 120806

#End Region

    '130412
#Region "Settings paths (new)"
    ''' <summary>
    ''' Initializers run in declaration order, so Name_Version must stay above this line.
    ''' GetFolderPath returns no trailing separator, hence the leading backslash: "C:\ProgramData"
    ''' gives "C:\ProgramData\Gallerymanager\2.0". This location is shared by all users of the
    ''' machine.
    ''' </summary>
    Private Commonsettingpath As String _
        = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + Name_Version
    'Där Unter diesen Verzeichniss wird eine Datei mit dem Namen rechner_gallerymanager.config gespeicher in welcher persönliche daten enthalten sind
    'sind, die sich vom rechner zu rechner unterscheiden. ZB der Speicherplatz, die Pfade usw.
    'Der Inhalt dieser Datei wird noch von andern Funktionen abgefragt, bzw hier verwaltet.
    Private Usersettingpath As String _
        = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + Name_Version
    'Dort werden alle Persönliche einstellungen abgelegt, die in ein Userprofil gehören, ZB die Images, die bereits modeliert wurden usw.


#End Region


End Class
