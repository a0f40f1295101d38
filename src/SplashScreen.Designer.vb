<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
  Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
  Friend WithEvents Version As System.Windows.Forms.Label
  Friend WithEvents Copyright As System.Windows.Forms.Label
  Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents DetailsLayoutPanel As System.Windows.Forms.TableLayoutPanel

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
    Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
    Me.DetailsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
    Me.Version = New System.Windows.Forms.Label()
    Me.Copyright = New System.Windows.Forms.Label()
    Me.BtnRegisterSoftware = New System.Windows.Forms.Button()
    Me.ApplicationTitle = New System.Windows.Forms.Label()
    Me.TimerSplash = New System.Windows.Forms.Timer(Me.components)
    Me.MainLayoutPanel.SuspendLayout()
    Me.DetailsLayoutPanel.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainLayoutPanel
    '
    Me.MainLayoutPanel.BackgroundImage = CType(resources.GetObject("MainLayoutPanel.BackgroundImage"), System.Drawing.Image)
    Me.MainLayoutPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.MainLayoutPanel.ColumnCount = 2
    Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 243.0!))
    Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
    Me.MainLayoutPanel.Controls.Add(Me.DetailsLayoutPanel, 1, 1)
    Me.MainLayoutPanel.Controls.Add(Me.ApplicationTitle, 1, 0)
    Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
    Me.MainLayoutPanel.Name = "MainLayoutPanel"
    Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
    Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
    Me.MainLayoutPanel.Size = New System.Drawing.Size(496, 303)
    Me.MainLayoutPanel.TabIndex = 0
    '
    'DetailsLayoutPanel
    '
    Me.DetailsLayoutPanel.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.DetailsLayoutPanel.BackColor = System.Drawing.Color.Transparent
    Me.DetailsLayoutPanel.ColumnCount = 1
    Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 247.0!))
    Me.DetailsLayoutPanel.Controls.Add(Me.Version, 0, 0)
    Me.DetailsLayoutPanel.Controls.Add(Me.Copyright, 0, 1)
    Me.DetailsLayoutPanel.Controls.Add(Me.BtnRegisterSoftware, 0, 2)
    Me.DetailsLayoutPanel.Location = New System.Drawing.Point(247, 221)
    Me.DetailsLayoutPanel.Name = "DetailsLayoutPanel"
    Me.DetailsLayoutPanel.RowCount = 3
    Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.44481!))
    Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.44482!))
    Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.11037!))
    Me.DetailsLayoutPanel.Size = New System.Drawing.Size(247, 79)
    Me.DetailsLayoutPanel.TabIndex = 1
    '
    'Version
    '
    Me.Version.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Version.BackColor = System.Drawing.Color.Transparent
    Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Version.Location = New System.Drawing.Point(3, 0)
    Me.Version.Name = "Version"
    Me.Version.Size = New System.Drawing.Size(241, 26)
    Me.Version.TabIndex = 1
    Me.Version.Text = "Version {0}.{1:00}"
    '
    'Copyright
    '
    Me.Copyright.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Copyright.BackColor = System.Drawing.Color.Transparent
    Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Copyright.Location = New System.Drawing.Point(3, 26)
    Me.Copyright.Name = "Copyright"
    Me.Copyright.Size = New System.Drawing.Size(241, 26)
    Me.Copyright.TabIndex = 2
    Me.Copyright.Text = "Copyright"
    '
    'BtnRegisterSoftware
    '
    Me.BtnRegisterSoftware.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.BtnRegisterSoftware.Location = New System.Drawing.Point(3, 55)
    Me.BtnRegisterSoftware.Name = "BtnRegisterSoftware"
    Me.BtnRegisterSoftware.Size = New System.Drawing.Size(183, 21)
    Me.BtnRegisterSoftware.TabIndex = 3
    Me.BtnRegisterSoftware.Text = "Register to avoid splash screen..."
    Me.BtnRegisterSoftware.UseVisualStyleBackColor = True
    '
    'ApplicationTitle
    '
    Me.ApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
    Me.ApplicationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ApplicationTitle.Location = New System.Drawing.Point(247, 3)
    Me.ApplicationTitle.Name = "ApplicationTitle"
    Me.ApplicationTitle.Size = New System.Drawing.Size(247, 212)
    Me.ApplicationTitle.TabIndex = 0
    Me.ApplicationTitle.Text = "ObtaLin"
    Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    '
    'TimerSplash
    '
    Me.TimerSplash.Interval = 6000
    '
    'SplashScreen
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(496, 303)
    Me.ControlBox = False
    Me.Controls.Add(Me.MainLayoutPanel)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "SplashScreen"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.MainLayoutPanel.ResumeLayout(False)
    Me.DetailsLayoutPanel.ResumeLayout(False)
    Me.ResumeLayout(False)

End Sub
  Friend WithEvents BtnRegisterSoftware As System.Windows.Forms.Button
  Friend WithEvents TimerSplash As System.Windows.Forms.Timer

End Class
