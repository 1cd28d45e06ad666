' Declares the main form's shared state: public settings, register, translation and configuration
' objects, a version string, a protected FTP object and designer-managed controls.
#Region "Imports"

Imports System.Drawing
Imports System.Security
Imports System.Runtime.InteropServices

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmmain
    Inherits System.Windows.Forms.Form


#Region "Membervariables"
    ''' <summary>
    ''' These are public fields rather than properties, and they have no initialiser, so each stays
    ''' Nothing until assigned and any code holding the form can replace them.
    ''' </summary>
    Public CommonSettings As clsCommonSettings
    Public Usersettings As clsUserSettings
    Public Register As clsRegister
    Public Translation As clsTranslation
    Public ProjConfig As clsConfig
    ''' <summary>
    ''' Protected, so only this class and classes derived from it can reach the FTP object.
    ''' </summary>
    Protected Myftp As clsFTP
    Public ProgramVersion As String
#End Region

#Region "Propertys"
#End Region

#Region "Methodes"
#End Region

#Region "Events"


#End Region

#Region "EventHandlers"


#End Region

#Region "Delegates"
#End Region

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets handlers declared with Handles on these fields receive control events;
    ''' assigning another control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtslidetime_NT As System.Windows.Forms.TextBox
    Friend WithEvents lblslidetime As System.Windows.Forms.Label
    Friend WithEvents lblslidetime_note As System.Windows.Forms.Label
    Friend WithEvents lblfontface As System.Windows.Forms.Label
    Friend WithEvents cbofontface_NT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblB_m_color As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its prefix, this field is a Button, not a combo box.
    ''' </summary>
    Friend WithEvents cmbB_m_color As System.Windows.Forms.Button
    Friend WithEvents cbodefault_lang_NT As System.Windows.Forms.ComboBox
    Friend WithEvents lbldefault_lang As System.Windows.Forms.Label
    Friend WithEvents chksearch As System.Windows.Forms.CheckBox

End Class
