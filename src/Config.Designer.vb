<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents buSave As System.Windows.Forms.Button
    Friend WithEvents buExit As System.Windows.Forms.Button
    Friend WithEvents ofdFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbxPic As System.Windows.Forms.TextBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents buBrowse As System.Windows.Forms.Button
    Friend WithEvents laRes As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents udSmooth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cobLayout As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbxScan As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbInterval As System.Windows.Forms.TextBox
    Friend WithEvents cbIntro As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lbxApps As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents buRemove As System.Windows.Forms.Button
    Friend WithEvents buAdd As System.Windows.Forms.Button
    Friend WithEvents tbxApp As System.Windows.Forms.TextBox
    Friend WithEvents tbxSpace As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents coOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents coQuality As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.buSave = New System.Windows.Forms.Button()
        Me.buExit = New System.Windows.Forms.Button()
        Me.ofdFile = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udOpacity = New System.Windows.Forms.NumericUpDown()
        Me.tbxPic = New System.Windows.Forms.TextBox()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.buBrowse = New System.Windows.Forms.Button()
        Me.laRes = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tbxSpace = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cobLayout = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.coOrientation = New System.Windows.Forms.ComboBox()
        Me.tbxScan = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbInterval = New System.Windows.Forms.TextBox()
        Me.cbIntro = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.udSmooth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.buRemove = New System.Windows.Forms.Button()
        Me.buAdd = New System.Windows.Forms.Button()
        Me.tbxApp = New System.Windows.Forms.TextBox()
        Me.lbxApps = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.coQuality = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'buSave
        '
        Me.buSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buSave.Location = New System.Drawing.Point(3, 238)
        Me.buSave.Name = "buSave"
        Me.buSave.Size = New System.Drawing.Size(96, 27)
        Me.buSave.TabIndex = 0
        Me.buSave.Text = "Save"
        '
        'buExit
        '
        Me.buExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buExit.Location = New System.Drawing.Point(141, 238)
        Me.buExit.Name = "buExit"
        Me.buExit.Size = New System.Drawing.Size(96, 27)
        Me.buExit.TabIndex = 1
        Me.buExit.Text = "Exit"
        '
        'ofdFile
        '
        Me.ofdFile.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 30)
        Me.Label3.Text = "Background Opacity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(255 for solid black)"
        '
        'udOpacity
        '
        Me.udOpacity.Location = New System.Drawing.Point(171, 3)
        Me.udOpacity.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.udOpacity.Name = "udOpacity"
        Me.udOpacity.Size = New System.Drawing.Size(62, 22)
        Me.udOpacity.TabIndex = 10
        Me.udOpacity.Value = New Decimal(New Integer() {130, 0, 0, 0})
        '
        'tbxPic
        '
        Me.tbxPic.Location = New System.Drawing.Point(129, 65)
        Me.tbxPic.Name = "tbxPic"
        Me.tbxPic.Size = New System.Drawing.Size(108, 21)
        Me.tbxPic.TabIndex = 17
        '
        'pic1
        '
        Me.pic1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pic1.Location = New System.Drawing.Point(7, 117)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(116, 90)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'buBrowse
        '
        Me.buBrowse.Location = New System.Drawing.Point(99, 66)
        Me.buBrowse.Name = "buBrowse"
        Me.buBrowse.Size = New System.Drawing.Size(24, 20)
        Me.buBrowse.TabIndex = 22
        Me.buBrowse.Text = "..."
        '
        'laRes
        '
        Me.laRes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.laRes.Location = New System.Drawing.Point(132, 117)
        Me.laRes.Name = "laRes"
        Me.laRes.Size = New System.Drawing.Size(100, 21)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 232)
        Me.TabControl1.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tbxSpace)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cobLayout)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.udOpacity)
        Me.TabPage1.Controls.Add(Me.laRes)
        Me.TabPage1.Controls.Add(Me.tbxPic)
        Me.TabPage1.Controls.Add(Me.buBrowse)
        Me.TabPage1.Controls.Add(Me.pic1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 209)
        Me.TabPage1.Text = "Layout"
        '
        'tbxSpace
        '
        Me.tbxSpace.Location = New System.Drawing.Point(129, 96)
        Me.tbxSpace.Name = "tbxSpace"
        Me.tbxSpace.Size = New System.Drawing.Size(100, 21)
        Me.tbxSpace.TabIndex = 49
        Me.tbxSpace.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(7, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.Text = "Space (Pixel)"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 20)
        Me.Label4.Text = "Layout"
        '
        'cobLayout
        '
        Me.cobLayout.Items.Add("2")
        Me.cobLayout.Items.Add("3")
        Me.cobLayout.Items.Add("4")
        Me.cobLayout.Location = New System.Drawing.Point(170, 37)
        Me.cobLayout.Name = "cobLayout"
        Me.cobLayout.Size = New System.Drawing.Size(62, 22)
        Me.cobLayout.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 31)
        Me.Label1.Text = "Background Picture"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.coQuality)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.coOrientation)
        Me.TabPage2.Controls.Add(Me.tbxScan)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txbInterval)
        Me.TabPage2.Controls.Add(Me.cbIntro)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.udSmooth)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(240, 209)
        Me.TabPage2.Text = "Config"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Text = "Scrolling"
        '
        'coOrientation
        '
        Me.coOrientation.Items.Add("Left/Right")
        Me.coOrientation.Items.Add("Up/Down")
        Me.coOrientation.Location = New System.Drawing.Point(170, 109)
        Me.coOrientation.Name = "coOrientation"
        Me.coOrientation.Size = New System.Drawing.Size(60, 22)
        Me.coOrientation.TabIndex = 47
        '
        'tbxScan
        '
        Me.tbxScan.Location = New System.Drawing.Point(171, 7)
        Me.tbxScan.Name = "tbxScan"
        Me.tbxScan.Size = New System.Drawing.Size(39, 21)
        Me.tbxScan.TabIndex = 42
        Me.tbxScan.Text = "500"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 29)
        Me.Label7.Text = "Scan shot time"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Capture Interval"
        '
        'txbInterval
        '
        Me.txbInterval.Location = New System.Drawing.Point(171, 54)
        Me.txbInterval.Name = "txbInterval"
        Me.txbInterval.Size = New System.Drawing.Size(39, 21)
        Me.txbInterval.TabIndex = 33
        Me.txbInterval.Text = "2000"
        '
        'cbIntro
        '
        Me.cbIntro.Location = New System.Drawing.Point(170, 31)
        Me.cbIntro.Name = "cbIntro"
        Me.cbIntro.Size = New System.Drawing.Size(26, 20)
        Me.cbIntro.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(7, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Text = "Intro Animation"
        '
        'udSmooth
        '
        Me.udSmooth.Location = New System.Drawing.Point(171, 81)
        Me.udSmooth.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.udSmooth.Name = "udSmooth"
        Me.udSmooth.Size = New System.Drawing.Size(62, 22)
        Me.udSmooth.TabIndex = 29
        Me.udSmooth.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 35)
        Me.Label6.Text = "Animation smoothness " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(240 max)"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.buRemove)
        Me.TabPage3.Controls.Add(Me.buAdd)
        Me.TabPage3.Controls.Add(Me.tbxApp)
        Me.TabPage3.Controls.Add(Me.lbxApps)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(232, 206)
        Me.TabPage3.Text = "Apps"
        '
        'buRemove
        '
        Me.buRemove.Location = New System.Drawing.Point(172, 40)
        Me.buRemove.Name = "buRemove"
        Me.buRemove.Size = New System.Drawing.Size(29, 20)
        Me.buRemove.TabIndex = 5
        Me.buRemove.Text = "<"
        '
        'buAdd
        '
        Me.buAdd.Location = New System.Drawing.Point(203, 40)
        Me.buAdd.Name = "buAdd"
        Me.buAdd.Size = New System.Drawing.Size(29, 20)
        Me.buAdd.TabIndex = 4
        Me.buAdd.Text = ">"
        '
        'tbxApp
        '
        Me.tbxApp.Location = New System.Drawing.Point(3, 40)
        Me.tbxApp.Name = "tbxApp"
        Me.tbxApp.Size = New System.Drawing.Size(163, 21)
        Me.tbxApp.TabIndex = 3
        '
        'lbxApps
        '
        Me.lbxApps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbxApps.Location = New System.Drawing.Point(4, 67)
        Me.lbxApps.Name = "lbxApps"
        Me.lbxApps.Size = New System.Drawing.Size(225, 128)
        Me.lbxApps.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(225, 25)
        Me.Label8.Text = "Names of Windows to ignore"
        '
        'coQuality
        '
        Me.coQuality.Items.Add("1")
        Me.coQuality.Items.Add("2")
        Me.coQuality.Items.Add("3")
        Me.coQuality.Items.Add("4")
        Me.coQuality.Location = New System.Drawing.Point(171, 137)
        Me.coQuality.Name = "coQuality"
        Me.coQuality.Size = New System.Drawing.Size(60, 22)
        Me.coQuality.TabIndex = 52
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(142, 45)
        Me.Label11.Text = "Snapshot Quality (lower=better/more Memory usage!)"
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buExit)
        Me.Controls.Add(Me.buSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Config"
        Me.Text = "Visual Task Configuration"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
