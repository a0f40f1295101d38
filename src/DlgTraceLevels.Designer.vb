<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTraceLevels
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_TLSrrOper = New System.Windows.Forms.TextBox()
        Me.Txt_TLSrrInit = New System.Windows.Forms.TextBox()
        Me.Txt_TLCommOper = New System.Windows.Forms.TextBox()
        Me.Txt_TLCommInit = New System.Windows.Forms.TextBox()
        Me.Txt_TLTrainOver = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_TLModules = New System.Windows.Forms.TextBox()
        Me.Txt_TLObjects = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 179)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SrrControl"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(109, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Operation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(187, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Initialization"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "CommControl"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "TrainControl"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_TLSrrOper
        '
        Me.Txt_TLSrrOper.Location = New System.Drawing.Point(112, 51)
        Me.Txt_TLSrrOper.Name = "Txt_TLSrrOper"
        Me.Txt_TLSrrOper.Size = New System.Drawing.Size(50, 20)
        Me.Txt_TLSrrOper.TabIndex = 6
        Me.Txt_TLSrrOper.Text = "1"
        '
        'Txt_TLSrrInit
        '
        Me.Txt_TLSrrInit.Location = New System.Drawing.Point(190, 51)
        Me.Txt_TLSrrInit.Name = "Txt_TLSrrInit"
        Me.Txt_TLSrrInit.Size = New System.Drawing.Size(50, 20)
        Me.Txt_TLSrrInit.TabIndex = 7
        Me.Txt_TLSrrInit.Text = "1"
        '
        'Txt_TLCommOper
        '
        Me.Txt_TLCommOper.Location = New System.Drawing.Point(112, 75)
        Me.Txt_TLCommOper.Name = "Txt_TLCommOper"
        Me.Txt_TLCommOper.Size = New System.Drawing.Size(50, 20)
        Me.Txt_TLCommOper.TabIndex = 8
        Me.Txt_TLCommOper.Text = "1"
        '
        'Txt_TLCommInit
        '
        Me.Txt_TLCommInit.Location = New System.Drawing.Point(190, 75)
        Me.Txt_TLCommInit.Name = "Txt_TLCommInit"
        Me.Txt_TLCommInit.Size = New System.Drawing.Size(50, 20)
        Me.Txt_TLCommInit.TabIndex = 9
        Me.Txt_TLCommInit.Text = "1"
        '
        'Txt_TLTrainOver
        '
        Me.Txt_TLTrainOver.Location = New System.Drawing.Point(112, 98)
        Me.Txt_TLTrainOver.Name = "Txt_TLTrainOver"
        Me.Txt_TLTrainOver.Size = New System.Drawing.Size(50, 20)
        Me.Txt_TLTrainOver.TabIndex = 10
        Me.Txt_TLTrainOver.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Modules"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(47, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Objects"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_TLModules
        '
        Me.Txt_TLModules.Location = New System.Drawing.Point(112, 120)
        Me.Txt_TLModules.Name = "Txt_TLModules"
        Me.Txt_TLModules.Size = New System.Drawing.Size(308, 20)
        Me.Txt_TLModules.TabIndex = 13
        Me.Txt_TLModules.Text = "*=1,1"
        '
        'Txt_TLObjects
        '
        Me.Txt_TLObjects.Location = New System.Drawing.Point(112, 143)
        Me.Txt_TLObjects.Name = "Txt_TLObjects"
        Me.Txt_TLObjects.Size = New System.Drawing.Size(308, 20)
        Me.Txt_TLObjects.TabIndex = 14
        Me.Txt_TLObjects.Text = "*-*=1"
        '
        'DlgTraceLevels
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 220)
        Me.Controls.Add(Me.Txt_TLObjects)
        Me.Controls.Add(Me.Txt_TLModules)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Txt_TLTrainOver)
        Me.Controls.Add(Me.Txt_TLCommInit)
        Me.Controls.Add(Me.Txt_TLCommOper)
        Me.Controls.Add(Me.Txt_TLSrrInit)
        Me.Controls.Add(Me.Txt_TLSrrOper)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTraceLevels"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Trace Levels"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_TLSrrOper As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TLSrrInit As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TLCommOper As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TLCommInit As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TLTrainOver As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_TLModules As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TLObjects As System.Windows.Forms.TextBox

End Class
