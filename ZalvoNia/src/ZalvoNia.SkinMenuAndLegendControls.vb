' Declares control fields for the ZalvoNia form as part of its partial class: two combo boxes and
' a picture box, two groups that each pair a button with two text boxes, a set of menu items whose
' names list visual skins, an image list, and group boxes followed by picture boxes. Every field
' is WithEvents, so any method in the class whose Handles clause names a field is reattached by
' the language whenever that field is assigned. Nothing here creates, sizes or places a control.
' The imports bring shared constants, file-system helpers and gOBDCom types into unqualified scope
' for this file.
#Region "Imports"

Imports ZalvoNia.CommonConstants
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports ZalvoNia.clsZalvoNiaEquate
Imports gOBDCom
Imports gOBDCom.Util
Imports gOBDCom.clsgOBDECMDevice

#End Region

Partial Public Class ZalvoNia
    Inherits System.Windows.Forms.Form
#Region "Windows FormDesigner Generated Stuff"
    ''' <summary>
    ''' These fields have no initializers, so each stays Nothing until assigned, and reading a
    ''' member before then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents cbAPUModel As System.Windows.Forms.ComboBox
    Friend WithEvents cbAPUMfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents imgAPU As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TextBox holds only text, so any total or daily average read from these two boxes must be
    ''' converted from its Text value before it can be used as a number.
    ''' </summary>
    Friend WithEvents btnAirframeAddLandings As System.Windows.Forms.Button
    Friend WithEvents edAirframeTotalLandings As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeAvgLandingsDay As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAirframeAddRIN As System.Windows.Forms.Button
    Friend WithEvents edAirframeTotalRIN As System.Windows.Forms.TextBox
    Friend WithEvents edAirframeAvgRINDay As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents btnAirframeWeightAndBalance As System.Windows.Forms.Button
    Friend WithEvents ResetWindowLocationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAirframeDeleteItem As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike its neighbours, this field is Private, so it can be reached only from within the
    ''' ZalvoNia class, while the Friend fields are visible anywhere in the assembly.
    ''' </summary>
    Private WithEvents tbxpOliveskin As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Assigning a new ToolStripMenuItem to any of these WithEvents fields detaches Handles-clause
    ''' handlers from the old item and attaches them to the new one.
    ''' </summary>
    Friend WithEvents SelectSkinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbXPBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbXPOlive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbXPMetallic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbXPRoyale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbOffice2007Blue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbOffice2007Black As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbVistaAeroClassic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbOSXAqua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbOSXBrushed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbOSXMetallic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditHourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Images in an ImageList are fetched by index or key, so the order in which images are added
    ''' decides what each index shows.
    ''' </summary>
    Friend WithEvents ItemStatusImageList As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The number in a field name does not follow declaration order, as PictureBox40 comes right
    ''' after PictureBox2, so look up a control by its exact name.
    ''' </summary>
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Declaration order carries no meaning at run time: which group box holds a picture box is set
    ''' through Controls collections, so reordering these fields changes neither layout nor event
    ''' wiring.
    ''' </summary>
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
#End Region

End Class
