' Declares the controls of a designer-generated settings form, plus one capture object and a
' loading flag. Nearly every field is Friend WithEvents, so any handler in the class that names it
' in a Handles clause is attached and detached automatically whenever the field is assigned. Only
' three fields lack WithEvents: the designer container, the capture control and the flag, so none
' of these can be the target of a Handles clause. Apart from the capture control, each field
' starts as Nothing and holds a control only once something assigns it.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Leadtools.Codecs
Imports Leadtools
Imports System.ComponentModel

''' <summary>
''' Konfiguration
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are Friend, any code in the same assembly can read or replace them, not
    ''' only this form. Replacing one through WithEvents moves its Handles-bound handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents cmb_audiocodec As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmb_audiodevice As System.Windows.Forms.ComboBox
    Friend WithEvents chk_audioaufnahme As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmb_Videocompress As System.Windows.Forms.ComboBox
    Friend WithEvents chk_Videogroessemaximieren_Video As System.Windows.Forms.CheckBox
    Friend WithEvents btn_VidConfig_Video1 As System.Windows.Forms.Button
    Friend WithEvents chk_Videoexternerplayer As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' Field order has no effect at runtime. Tab pages like this one appear in the order they are
    ''' added to their TabControl, not the order they are declared.
    ''' </summary>
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btn_TwainSource As Button
    Friend WithEvents btn_VidConfig_Video As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmb_Videodevice_Video As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btn_down_Group As System.Windows.Forms.Button
    Friend WithEvents btn_up_Group As System.Windows.Forms.Button
    Friend WithEvents btn_delete_Group As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is declared as a TextBox despite its prefix, as are all the btn_Menu fields. It
    ''' therefore offers text editing and TextChanged rather than a button's click behaviour.
    ''' </summary>
    Friend WithEvents btn_Menu_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btn_Menu_9 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btn_Menu_8 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btn_Menu_7 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btn_Menu_6 As System.Windows.Forms.TextBox
    Friend WithEvents btn_Menu_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmd_Abbruch As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_9 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_8 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_7 As System.Windows.Forms.TextBox
    Friend WithEvents Chk_VideoWhiteB As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_VideoAntiMoirree As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents chk_PAD_export As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents txt_Sample_5 As System.Windows.Forms.TextBox
    Friend WithEvents cmd_PAD_exportbrowse As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txt_Sample_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_PAD_exportpfad As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As a component rather than a control, the dialog shows nothing until ShowDialog is called.
    ''' Its WithEvents binding lets handlers respond to events such as FileOk.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_Sample_2 As System.Windows.Forms.TextBox
    Friend WithEvents chk_PAD_leerenFrage As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PAD_Bildordner As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_PAD_exportauswahl As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_PAD_export2 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_PAD_export1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The New clause creates this object as soon as the form instance is constructed, so it exists
    ''' even if the form is never shown. It is neither WithEvents nor Friend, so its events must be
    ''' bound with AddHandler and only this class can reach it.
    ''' </summary>
    Private AxltmmCaptureCtrl1 As New Leadtools.Multimedia.CaptureCtrl
    Friend WithEvents cmd_VDDSREG As System.Windows.Forms.Button
    Friend WithEvents chk_VideoaufnahmeInterfaceFPVideo As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_VideoaufnahmeInterfaceVideo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5Video As System.Windows.Forms.Label
    Friend WithEvents chk_VideoaufnahmeInterfaceFPVideo_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_VideoaufnahmeInterfaceVideo_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5Video_2 As System.Windows.Forms.Label
    Friend WithEvents lblTwainInfo As Label
    Friend WithEvents Chk_USBStroboLight As CheckBox
    Friend WithEvents cmd_StroboKonfig As Button
    Friend WithEvents btn_VideoCompressor_Config As Button
    Friend WithEvents btn_Kennwort As Button
    Friend WithEvents chk_VideoViewergroessemaximieren As CheckBox
    Friend WithEvents chk_VideoPostCompression As CheckBox
    Friend WithEvents chk_VDDSIgnorePRXNR As CheckBox
    Friend WithEvents cmb_StartupWindow As ComboBox
    Friend WithEvents lbl_StartupWindow As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox holds only the controls added to its Controls collection. Declaring the fields
    ''' below next to it does not place them inside it.
    ''' </summary>
    Friend WithEvents grp_EMC As GroupBox
    Friend WithEvents lbl_EMCDataPath As Label
    Friend WithEvents btn_EMCDataPath As Button
    Friend WithEvents txt_EMCDataPath As TextBox
    Friend WithEvents btn_EMCAPP As Button
    Friend WithEvents txt_EMCAPP As TextBox
    Friend WithEvents lbl_EMCAPP As Label
    Friend WithEvents Chk_EMC As CheckBox
    Friend WithEvents lblFootpedal As Label
    Friend WithEvents Info_FootPedal As Label
    ''' <summary>
    ''' These are three independent CheckBox fields rather than RadioButtons, so checking one never
    ''' clears the others.
    ''' </summary>
    Friend WithEvents chk_UVC_Device As CheckBox
    Friend WithEvents chk_UVC_Device_2 As CheckBox
    Friend WithEvents chk_UVC_Device_3 As CheckBox

    ''' <summary>
    ''' A class-level Dim makes this field Private. It has no initializer, so it is False until code
    ''' in the class sets it.
    ''' </summary>
    Dim _Config_is_loading As Boolean

End Class
