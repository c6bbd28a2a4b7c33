<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.DefaultApplicationTheme1 = New MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme(Me.components)
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.lblMsg = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.prgProgress = New System.Windows.Forms.ProgressBar
        Me.selectBAKFile = New System.Windows.Forms.OpenFileDialog
        Me.Button2 = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.ThemedPanel1.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 175)
        Me.Button1.Name = "Button1"
        Me.Button1.ParentContainer = Me
        Me.Button1.Size = New System.Drawing.Size(140, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Perform Backup"
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.Button2)
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.GradientFormHeader1)
        Me.ThemedPanel1.Controls.Add(Me.Button1)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(536, 212)
        Me.ThemedPanel1.TabIndex = 1
        '
        'DefaultApplicationTheme1
        '
        Me.DefaultApplicationTheme1.SynchronizingObject = Me
        Me.DefaultApplicationTheme1.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.Default
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Click below to perform a SQL backup"
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(536, 60)
        Me.GradientFormHeader1.TabIndex = 1
        Me.GradientFormHeader1.Title = "SQL Server Backup"
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.prgProgress)
        Me.ThemedGroupBox1.Controls.Add(Me.lblMsg)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(512, 84)
        Me.ThemedGroupBox1.TabIndex = 2
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.[Default]
        Me.ThemedGroupBox1.Title = "Progress"
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.[Default]
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoEllipsis = True
        Me.lblMsg.IgnoreManageReadOnlyState = True
        Me.lblMsg.Location = New System.Drawing.Point(7, 20)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.ParentContainer = Me
        Me.lblMsg.Size = New System.Drawing.Size(498, 20)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "..."
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(7, 47)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(498, 17)
        Me.prgProgress.Step = 1
        Me.prgProgress.TabIndex = 1
        '
        'selectBAKFile
        '
        Me.selectBAKFile.DefaultExt = "*.bak"
        Me.selectBAKFile.Filter = "SQL Server Backup Files|*.bak"
        Me.selectBAKFile.Title = "Select SQL Server backup file"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(158, 175)
        Me.Button2.Name = "Button2"
        Me.Button2.ParentContainer = Me
        Me.Button2.Size = New System.Drawing.Size(140, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Perform Restore"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 212)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = True
        Me.Text = "SQL Backup"
        Me.ThemedPanel1.ResumeLayout(False)
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents DefaultApplicationTheme1 As MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblMsg As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents selectBAKFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button2 As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
