' Declares the controls of a settings form as WithEvents fields, together with a few private state
' fields. The controls include a tab control with tab pages, eleven ucComboText instances, groups
' of check boxes, combo boxes and radio buttons, get and set buttons, a list box, a tooltip, and a
' tool strip with a drop-down button, menu items, separators and buttons. Because each control
' field is WithEvents, any method with a Handles clause naming it is wired to that control's
' events. The DesignerGenerated attribute tells the Windows Forms designer that it owns these
' declarations.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the same assembly. When a new control
    ''' is assigned to a WithEvents field, Visual Basic detaches the Handles-clause handlers from
    ''' the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents PanelReaderSettings As System.Windows.Forms.Panel
    Friend WithEvents TabControlReaderSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabPageReaderQuickMenu As System.Windows.Forms.TabPage
    Friend WithEvents PanelQuickMenuConfig As System.Windows.Forms.Panel
    Friend WithEvents PanelGetSetQuickMenu As System.Windows.Forms.Panel
    Friend WithEvents ButtonGetConfigQuickMenu As System.Windows.Forms.Button
    Friend WithEvents ButtonSetConfigQuickMenu As System.Windows.Forms.Button
    Friend WithEvents LabelQuickMenuCustomCaption As System.Windows.Forms.Label
    Friend WithEvents LabelHeadQuickMenu As System.Windows.Forms.Label
    ''' <summary>
    ''' The eleven ucComboText fields are declared from 11 down to 1, but declaration order has no
    ''' effect on tab order or layout. Those come from the properties set on each control.
    ''' </summary>
    Friend WithEvents UcComboText11 As Selverix.ucComboText
    Friend WithEvents UcComboText10 As Selverix.ucComboText
    Friend WithEvents UcComboText9 As Selverix.ucComboText
    Friend WithEvents UcComboText8 As Selverix.ucComboText
    Friend WithEvents UcComboText7 As Selverix.ucComboText
    Friend WithEvents UcComboText6 As Selverix.ucComboText
    Friend WithEvents UcComboText5 As Selverix.ucComboText
    Friend WithEvents UcComboText4 As Selverix.ucComboText
    Friend WithEvents UcComboText3 As Selverix.ucComboText
    Friend WithEvents UcComboText2 As Selverix.ucComboText
    Friend WithEvents UcComboText1 As Selverix.ucComboText
    Friend WithEvents ListBoxReaderSettings As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripReaderSettings As System.Windows.Forms.ToolStrip
    Friend WithEvents LabelTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3DLine As System.Windows.Forms.Label
    ''' <summary>
    ''' A single ToolTip instance can hold the tip text for many controls, each set on it through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTipShowInfo As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonFileMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItemLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPageReaderSettingsPrinterFormat As System.Windows.Forms.TabPage
    Friend WithEvents chkPrinterFormat_countryCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_autoTearOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_indentation As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_space As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_separator As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_startCharacter As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_date As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_Time As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_tagType As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_animalFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_tagCounter As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrinterFormat_tearOffLine As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxPrinterFormat_tearOffLine As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPrinterFormat_fontSize As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' If these two radio buttons share a parent container, WinForms lets only one of them be
    ''' checked at a time. Checking one clears the other.
    ''' </summary>
    Friend WithEvents rbPrinterTagnumerHEX As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrinterTagnumerISO As System.Windows.Forms.RadioButton
    Friend WithEvents PanelGetSetPrinterFormat As System.Windows.Forms.Panel
    Friend WithEvents ButtonGetPrinterFormat As System.Windows.Forms.Button
    Friend WithEvents ButtonSetPrinterFormat As System.Windows.Forms.Button
    Friend WithEvents TabPageReaderSettingsPrinterHeaders As System.Windows.Forms.TabPage
    Friend WithEvents ButtonSnycReaderClock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelPrintExampleText As System.Windows.Forms.Label
    Friend WithEvents GroupBoxTagNumberExample As System.Windows.Forms.GroupBox
    Friend WithEvents PanelPrintExampleGreen As System.Windows.Forms.Panel
    Friend WithEvents LabelPrintExampleGreen As System.Windows.Forms.Label
    Friend WithEvents PanelPrintExampleRed As System.Windows.Forms.Panel
    Friend WithEvents LabelPrintExampleRed As System.Windows.Forms.Label
    Friend WithEvents rbCustomFormatCountryCodeAlfaNumeric_2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Private bSettingsAvailable As Boolean


    ''' <summary>
    ''' Starts at 0 because Integer fields default to zero.
    ''' </summary>
    Private m_id As Integer

    ''' <summary>
    ''' Starts as False. As a plain private flag it has no effect on the controls unless code reads
    ''' it.
    ''' </summary>
    Private bUpdating As Boolean



    ''' <summary>
    ''' This field is not declared WithEvents, so Handles clauses cannot bind to it. Its events need
    ''' AddHandler, and it stays Nothing until something assigns it.
    ''' </summary>
    Private controlBtHidSuffix As ucParComboBox2
End Class
