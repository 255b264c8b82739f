' Declares the main window of a folder-monitoring program: the controls for watched folders,
' extraction options, notifications and profiles, plus the untyped state fields its event code
' shares. Through the WithEvents fields, methods of this class can attach to control events with
' Handles clauses. Preferences live in a two-dimensional Prefs array, and up to twenty-one
' FileSystemWatcher slots are reserved for monitoring. Construction marks the form hidden before
' the designer builds its controls. Disposal releases the components container before handing off
' to the base form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three fields have no As clause, so they are typed Object and hold whatever value is
    ''' assigned to them. A class-level Dim makes them Private, so only code in this class can reach
    ''' them.
    ''' </summary>
    Dim rarFileSize
    Dim overallCount
    Dim currentName
    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new object to it moves any
    ''' Handles-bound handlers onto that object, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents FolderDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Being a Boolean field, onLoading starts as False until code sets it.
    ''' </summary>
    Friend onLoading As Boolean 'Used when program is starting to make sure that form load objects run correctly
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents filename As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStart As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.MenuItem
    Friend WithEvents txt_folderactivity As System.Windows.Forms.TextBox
    Friend WithEvents fileList As System.Windows.Forms.ListView
    Friend WithEvents listFilename As System.Windows.Forms.ColumnHeader
    Friend WithEvents fullPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents extractCreate As System.Windows.Forms.CheckBox
    Friend WithEvents extractModify As System.Windows.Forms.CheckBox
    Friend WithEvents NotifyIconEx As NETXP.Components.NotifyIconEx
    Friend WithEvents notifyClose As NETXP.Components.ImageStore
    Friend WithEvents notifyBg As NETXP.Components.ImageStore
    Friend WithEvents TabControl2 As NETXP.Controls.Docking.TabControl
    Friend WithEvents TabPage4 As NETXP.Controls.Docking.TabPage
    Friend WithEvents TabPage5 As NETXP.Controls.Docking.TabPage
    Friend WithEvents TabPage6 As NETXP.Controls.Docking.TabPage
    Friend WithEvents iconFolder_file As System.Windows.Forms.TextBox
    Friend WithEvents iconFolder As System.Windows.Forms.CheckBox
    Friend WithEvents deleteAfter As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The initializer runs at construction, after MyBase.New and before the constructor body. So
    ''' opening is already True when InitializeComponent runs.
    ''' </summary>
    Dim opening = True
    Friend WithEvents notifyFail As System.Windows.Forms.CheckBox
    Friend WithEvents successNotify As System.Windows.Forms.CheckBox
    Friend WithEvents startMonOnRun As NETXP.Controls.XPCheckBox
    Friend WithEvents StartButton As Arcadia.PowerTouch.PowerButton
    ''' <summary>
    ''' Typed Object, because the Dim has no As clause.
    ''' </summary>
    Dim lastAction = "" 'Keep track of last click action
    Friend WithEvents stopbutton As Arcadia.PowerTouch.PowerButton
    ''' <summary>
    ''' A new splash instance is created for every Form1, when field initializers run during
    ''' construction. It exists even if it is never shown.
    ''' </summary>
    Dim splash1 As New splash
    Friend WithEvents closeHide As Arcadia.PowerTouch.PowerButton
    Friend WithEvents button3 As Arcadia.PowerTouch.PowerButton
    Friend WithEvents notifyError As NETXP.Components.ImageStore
    Friend WithEvents PowerButton1 As Arcadia.PowerTouch.PowerButton
    Friend WithEvents startBalloon As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' VB array bounds are inclusive upper limits, so this is 21 rows (0 to 20) by 3 columns (0 to
    ''' 2). That makes 63 Object slots, all Nothing until filled.
    ''' </summary>
    Dim Prefs(20, 2) 'Used to hold all preferences and pass by reference
    ''' <summary>
    ''' Only the 21 references (indexes 0 to 20) are allocated here, each Nothing. Code must create
    ''' a watcher in a slot before using it and should check for Nothing when walking the array.
    ''' </summary>
    Dim watchers(20) As System.IO.FileSystemWatcher 'File watchers for monitoring
    ''' <summary>
    ''' An Integer field starts at 0.
    ''' </summary>
    Friend attempts As Integer
    Private contextMenu1 As System.Windows.Forms.ContextMenu

    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents showWindow As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemoveItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProcessBrowse As Arcadia.PowerTouch.PowerButton
    Friend WithEvents removeItem As System.Windows.Forms.ContextMenu

    Friend WithEvents PowerButton5 As Arcadia.PowerTouch.PowerButton
    Friend WithEvents PowerButton4 As Arcadia.PowerTouch.PowerButton
    Friend WithEvents browseSource As Arcadia.PowerTouch.PowerButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmnDestinationFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmnSourceFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileFormats As NETXP.Controls.Docking.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents deleteFormat As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents reprocessFiles As System.Windows.Forms.CheckBox
    Friend WithEvents addFormat As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkFileFormatEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents passwordCmdLine As System.Windows.Forms.TextBox
    Friend WithEvents passwordResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents errorResponse As System.Windows.Forms.TextBox
    Friend WithEvents okResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents checkUpdates As Arcadia.PowerTouch.PowerButton
    Friend WithEvents Profiles As NETXP.Controls.Docking.TabPage
    Friend WithEvents LooseExtract As System.Windows.Forms.CheckBox
    Friend WithEvents importOnStart As NETXP.Controls.XPCheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CollectFolder As Arcadia.PowerTouch.PowerButton
    Friend WithEvents ForceProcess As Arcadia.PowerTouch.PowerButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents preset As System.Windows.Forms.ComboBox
    Friend WithEvents progLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdLine As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents processFolder As System.Windows.Forms.TextBox
    Friend WithEvents sourceFolder As System.Windows.Forms.TextBox
    Friend WithEvents lstProfiles As System.Windows.Forms.ListView
    Friend WithEvents chkDeleteSuccess As System.Windows.Forms.CheckBox
    Friend WithEvents chkPasswordList As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents subMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Visible is set to False before InitializeComponent, so the form is marked hidden before any
    ''' of its controls exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Visible = False
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True when Dispose() is called explicitly and False from the finalizer. Only in
    ''' the first case are managed components released, because during finalization they may already
    ''' be collected.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing unless designer code creates the container, so the check
            ' prevents a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, so its handle and resources are always freed.
        MyBase.Dispose(disposing)
    End Sub

End Class
