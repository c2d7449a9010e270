' Declares the application's main window as a partial Form class marked as designer-generated. Its
' fields hold the window's controls, such as tab pages, group boxes, check boxes, buttons, combo
' boxes, numeric inputs and menu items. It also holds a few public state values that are set when
' the form is constructed, including a snapshot of free space on the system drive. It declares a
' native entry point from the System Restore client library for the form's code to call.
' Construction runs the field initializers and then InitializeComponent, and disposal releases the
' components container before handing off to the base Form.
<Serializable()> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Friend, so code elsewhere in the same assembly can reach it. It is
    ''' also WithEvents, so methods of this class can bind to its events with Handles clauses.
    ''' Assigning a new control to the field moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents RegistryPage As System.Windows.Forms.TabPage
    Friend WithEvents OptimPage As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegLogGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RegMiscLogonInfoBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecurityUACGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RegSecInstallerBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single ToolTip component can supply hover text for many controls, each registered with it
    ''' through SetToolTip rather than through a property on the control itself.
    ''' </summary>
    Friend WithEvents ToolTipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents RegSecUACBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACAdminBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACUserBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACSecPromptBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecMiscStoreUserBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecSecLocBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUIASecDescBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACVirtBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACAdminTokenBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecLegalNoticeTxtLabel As System.Windows.Forms.Label
    Friend WithEvents RegSecLegalNoticeCapLabel As System.Windows.Forms.Label
    Friend WithEvents RegSecLegalNoticeTxtButton As System.Windows.Forms.Button
    Friend WithEvents RegSecLegalNoticeCapButton As System.Windows.Forms.Button
    Friend WithEvents RegLogEnfSCBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegLogUndockBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegLogShutwoLogBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegSecUACValAdminSigBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExplorerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RegExpActDeskForceBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegExpActDeskBox As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents RegExpRemADOptBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegExpNoADChangesBox As System.Windows.Forms.CheckBox
    Friend WithEvents RestorePointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutocheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateARestorePointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutocreateARestorePointAtSStartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecialPage As System.Windows.Forms.TabPage
    Friend WithEvents SpeSecGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SpeSecSEHOPBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These three radio buttons exclude each other automatically only if they share the same
    ''' parent container; the field declarations alone do not group them.
    ''' </summary>
    Friend WithEvents ExpDelOFFRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ExpDelONRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LockDelLabel As System.Windows.Forms.Label
    Friend WithEvents ExpDelDisabledRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CleanFilesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CleanLabel As System.Windows.Forms.Label
    Friend WithEvents CleanProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents CleanTempButton As System.Windows.Forms.Button
    Friend WithEvents TrimBox As System.Windows.Forms.CheckBox
    Friend WithEvents AHCIBox As System.Windows.Forms.CheckBox
    Friend WithEvents TrimPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AHCIPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SEHOPPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RDPInsecureLabel As System.Windows.Forms.Label
    Friend WithEvents RDPLabel As System.Windows.Forms.Label
    Friend WithEvents RDPPicture As System.Windows.Forms.PictureBox
    Friend WithEvents DualBootButton As System.Windows.Forms.Button
    Friend WithEvents RemDLLLabel As System.Windows.Forms.Label
    Friend WithEvents RemDLLTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents RemDLLStatusLabel As System.Windows.Forms.Label
    Friend WithEvents RemDLLPicture As System.Windows.Forms.PictureBox
    Friend WithEvents CleanupButton As System.Windows.Forms.Button
    Friend WithEvents OfficeCompLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OfficeLabel As System.Windows.Forms.Label
    Friend WithEvents Office2Label As System.Windows.Forms.Label
    Friend WithEvents ProducivityGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WinSystemGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WinSXSButton As System.Windows.Forms.Button
    Friend WithEvents FreeSpaceLabel As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents WinSXSPicture As System.Windows.Forms.PictureBox
    Friend WithEvents InstallerButton As System.Windows.Forms.Button
    Friend WithEvents NTUninstallButton As System.Windows.Forms.Button
    Friend WithEvents HibernateLabel As System.Windows.Forms.Label
    Friend WithEvents HibernateEButton As System.Windows.Forms.Button
    Friend WithEvents HibernateDButton As System.Windows.Forms.Button
    Friend WithEvents RollbackBox As System.Windows.Forms.CheckBox
    Friend WithEvents XPSPCleanBox As System.Windows.Forms.CheckBox
    Friend WithEvents VSSCleanButton As System.Windows.Forms.Button
    Friend WithEvents ExceptLabel2 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading it into an Integer or Long needs a conversion;
    ''' the same holds for DragNumeric, MenuDelayNumeric and RDPNumeric below.
    ''' </summary>
    Friend WithEvents BackupNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExceptLabel As System.Windows.Forms.Label
    Friend WithEvents BackupCleanButton As System.Windows.Forms.Button
    Friend WithEvents VSSCheckButton As System.Windows.Forms.Button
    Friend WithEvents VSSExcludeButton As System.Windows.Forms.Button
    Friend WithEvents InternetPage As System.Windows.Forms.TabPage
    Friend WithEvents DNSLabel As System.Windows.Forms.Label
    Friend WithEvents HostsLabel As System.Windows.Forms.Label
    Friend WithEvents DNSComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HostsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HostUpdButton As System.Windows.Forms.Button
    Friend WithEvents HostApplyButton As System.Windows.Forms.Button
    Friend WithEvents HostsDescrLabel As System.Windows.Forms.Label
    Friend WithEvents DNSButton As System.Windows.Forms.Button
    Friend WithEvents DNSPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DNSAdapterLabel As System.Windows.Forms.Label
    Friend WithEvents AdapterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StatsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DNSTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MouseDragPixelsLabel As System.Windows.Forms.Label
    Friend WithEvents DragNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents MouseDragLabel As System.Windows.Forms.Label
    Friend WithEvents MenuShow2Label As System.Windows.Forms.Label
    Friend WithEvents MenuDelayNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuShowLabel As System.Windows.Forms.Label
    Friend WithEvents RDPNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AntiSpyLabel As System.Windows.Forms.Label
    Friend WithEvents AntiSpyLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixPage As System.Windows.Forms.TabPage
    Friend WithEvents NewFolderButton As System.Windows.Forms.Button
    Friend WithEvents Winsock_reset As System.Windows.Forms.Button
    Friend WithEvents PrinterButton As System.Windows.Forms.Button
    Friend WithEvents ShellButton As System.Windows.Forms.Button
    Friend WithEvents FixGroup As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' The public fields below are reachable from any code holding the form instance and start with
    ''' the values shown; ManualUpdate and need_hive_unload are plain flags that begin False.
    ''' </summary>
    Public ManualUpdate As Boolean = False
    Public need_hive_unload As Boolean = False
    ''' <summary>
    ''' Byte counts are held as Long because Integer tops out near 2.1 billion, which a drive's free
    ''' space easily exceeds; both counters start at zero.
    ''' </summary>
    Public space_freed_in_this_session As Long = 0
    Public last_space_diff As Long = 0
    ''' <summary>
    ''' Evaluated once during construction, before InitializeComponent runs. Substring(0, 3) keeps
    ''' the drive root of the system folder, so C:\Windows\system32 yields C:\, and TotalFreeSpace
    ''' gives the free bytes on that drive. The value is a snapshot that does not follow later
    ''' changes unless code reassigns it. It relies on SystemDirectory beginning with a drive
    ''' letter, colon and backslash.
    ''' </summary>
    Public space_free_now As Long = My.Computer.FileSystem.GetDriveInfo(Environment.SystemDirectory.Substring(0, 3)).TotalFreeSpace
    ''' <summary>
    ''' Of these four flags only Policies_loaded starts True; the other three start False.
    ''' </summary>
    Public Policies_loaded As Boolean = True
    Public Cleanup_loaded As Boolean = False
    Public Internet_loaded As Boolean = False
    Public Special_loaded As Boolean = False

    ''' <summary>
    ''' Declare binds this name to the SRRemoveRestorePoint export of Srclient.dll when first
    ''' called. The Integer argument is passed by value as the restore point's sequence number, and
    ''' the Integer returned is the call's status code. A missing DLL or export surfaces as an
    ''' exception at call time, not when the form loads.
    ''' </summary>
    Declare Function SRRemoveRestorePoint Lib "Srclient.dll" (ByVal index As Integer) As Integer

    ''' <summary>
    ''' VB runs the field initializers, including the free-space query, after the base Form
    ''' constructor and before this body, so those values are already set when InitializeComponent
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form dispose its handle and child controls even if disposing
        ' the components container throws.
        Try
            ' disposing is False when reached from the finalizer, where other managed objects must
            ' not be touched; components stays Nothing when no designer components were ever
            ' added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
