<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                NotifyIcon.Visible = False
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIconMenu = New System.Windows.Forms.ContextMenu()
        Me.NotifyIconMenuOpenItem = New System.Windows.Forms.MenuItem()
        Me.NotifyIconMenuSeparator = New System.Windows.Forms.MenuItem()
        Me.NotifyIconMenuExitItem = New System.Windows.Forms.MenuItem()
        Me.LogList = New System.Windows.Forms.ListView()
        Me.LogListMessageCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LogImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Lorvidor Concept MailClient"
        Me.NotifyIcon.Visible = True
        '
        'NotifyIconMenu
        '
        Me.NotifyIconMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.NotifyIconMenuOpenItem, Me.NotifyIconMenuSeparator, Me.NotifyIconMenuExitItem})
        '
        'NotifyIconMenuOpenItem
        '
        Me.NotifyIconMenuOpenItem.DefaultItem = True
        Me.NotifyIconMenuOpenItem.Index = 0
        Me.NotifyIconMenuOpenItem.Text = "&Apri MailClient"
        '
        'NotifyIconMenuSeparator
        '
        Me.NotifyIconMenuSeparator.Index = 1
        Me.NotifyIconMenuSeparator.Text = "-"
        '
        'NotifyIconMenuExitItem
        '
        Me.NotifyIconMenuExitItem.Index = 2
        Me.NotifyIconMenuExitItem.Text = "&Esci"
        '
        'LogList
        '
        Me.LogList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LogListMessageCol})
        Me.LogList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogList.FullRowSelect = True
        Me.LogList.GridLines = True
        Me.LogList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LogList.HideSelection = False
        Me.LogList.Location = New System.Drawing.Point(0, 0)
        Me.LogList.MultiSelect = False
        Me.LogList.Name = "LogList"
        Me.LogList.Size = New System.Drawing.Size(817, 348)
        Me.LogList.StateImageList = Me.LogImageList
        Me.LogList.TabIndex = 1
        Me.LogList.UseCompatibleStateImageBehavior = False
        Me.LogList.View = System.Windows.Forms.View.Details
        '
        'LogListMessageCol
        '
        Me.LogListMessageCol.Width = 250
        '
        'LogImageList
        '
        Me.LogImageList.ImageStream = CType(resources.GetObject("LogImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LogImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.LogImageList.Images.SetKeyName(0, "information")
        Me.LogImageList.Images.SetKeyName(1, "sign_warning")
        Me.LogImageList.Images.SetKeyName(2, "error")
        Me.LogImageList.Images.SetKeyName(3, "mail")
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 348)
        Me.Controls.Add(Me.LogList)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lorvidor Concept MailClient"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIconMenu As ContextMenu
    Friend WithEvents NotifyIconMenuOpenItem As MenuItem
    Friend WithEvents NotifyIconMenuExitItem As MenuItem
    Friend WithEvents NotifyIconMenuSeparator As MenuItem
    Friend WithEvents LogList As ListView
    Friend WithEvents LogListMessageCol As ColumnHeader
    Friend WithEvents LogImageList As ImageList
End Class
