Namespace _1_ClickCleaner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblTip1 = New System.Windows.Forms.Label()
        Me.lblRemainSecond = New System.Windows.Forms.Label()
        Me.lblTip2 = New System.Windows.Forms.Label()
        Me.chkShutdownAfterClean = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkDisableFinishBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LLCleanPrivacyOptions = New System.Windows.Forms.LinkLabel()
        Me.chkCleanPrivacy = New System.Windows.Forms.CheckBox()
        Me.chkDefragRegistry = New System.Windows.Forms.CheckBox()
        Me.lblLastCleanDate = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PBPause = New System.Windows.Forms.PictureBox()
        Me.btnXCreateTask = New DevComponents.DotNetBar.ButtonX()
        Me.btnXCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnXStartNow = New DevComponents.DotNetBar.ButtonX()
        Me.CountdownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HelpBalloon = New DevComponents.DotNetBar.BalloonTip()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PBPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTip1
        '
        Me.lblTip1.AutoSize = True
        Me.lblTip1.Location = New System.Drawing.Point(44, 26)
        Me.lblTip1.Name = "lblTip1"
        Me.lblTip1.Size = New System.Drawing.Size(173, 17)
        Me.lblTip1.TabIndex = 0
        Me.lblTip1.Text = "Cleaner will be started after "
        '
        'lblRemainSecond
        '
        Me.lblRemainSecond.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRemainSecond.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblRemainSecond.ForeColor = System.Drawing.Color.Red
        Me.lblRemainSecond.Location = New System.Drawing.Point(227, 20)
        Me.lblRemainSecond.Name = "lblRemainSecond"
        Me.lblRemainSecond.Size = New System.Drawing.Size(40, 29)
        Me.lblRemainSecond.TabIndex = 1
        Me.lblRemainSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTip2
        '
        Me.lblTip2.AutoSize = True
        Me.lblTip2.Location = New System.Drawing.Point(281, 26)
        Me.lblTip2.Name = "lblTip2"
        Me.lblTip2.Size = New System.Drawing.Size(54, 17)
        Me.lblTip2.TabIndex = 2
        Me.lblTip2.Text = "second!"
        '
        'chkShutdownAfterClean
        '
        Me.chkShutdownAfterClean.AutoSize = True
        Me.chkShutdownAfterClean.Location = New System.Drawing.Point(13, 17)
        Me.chkShutdownAfterClean.Name = "chkShutdownAfterClean"
        Me.chkShutdownAfterClean.Size = New System.Drawing.Size(231, 21)
        Me.chkShutdownAfterClean.TabIndex = 3
        Me.chkShutdownAfterClean.Text = "Shutdown PC after clean competed"
        Me.chkShutdownAfterClean.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PanelEx1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.lblLastCleanDate)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(513, 322)
        Me.Panel1.TabIndex = 4
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(511, 44)
        '
        '
        '
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 64
        Me.PanelEx1.Text = "Cleans up your system just one click"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkShutdownAfterClean)
        Me.GroupBox3.Controls.Add(Me.chkDisableFinishBox)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 197)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(470, 81)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        '
        'chkDisableFinishBox
        '
        Me.chkDisableFinishBox.AutoSize = True
        Me.chkDisableFinishBox.Location = New System.Drawing.Point(13, 49)
        Me.chkDisableFinishBox.Name = "chkDisableFinishBox"
        Me.chkDisableFinishBox.Size = New System.Drawing.Size(265, 21)
        Me.chkDisableFinishBox.TabIndex = 8
        Me.chkDisableFinishBox.Text = "Do not show balloon tip after completed"
        Me.chkDisableFinishBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LLCleanPrivacyOptions)
        Me.GroupBox2.Controls.Add(Me.chkCleanPrivacy)
        Me.GroupBox2.Controls.Add(Me.chkDefragRegistry)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(470, 81)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        '
        'LLCleanPrivacyOptions
        '
        Me.LLCleanPrivacyOptions.AutoSize = True
        Me.LLCleanPrivacyOptions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LLCleanPrivacyOptions.Location = New System.Drawing.Point(325, 20)
        Me.LLCleanPrivacyOptions.Name = "LLCleanPrivacyOptions"
        Me.LLCleanPrivacyOptions.Size = New System.Drawing.Size(133, 17)
        Me.LLCleanPrivacyOptions.TabIndex = 35
        Me.LLCleanPrivacyOptions.TabStop = True
        Me.LLCleanPrivacyOptions.Text = "Clean privacy options"
        '
        'chkCleanPrivacy
        '
        Me.chkCleanPrivacy.AutoSize = True
        Me.chkCleanPrivacy.Location = New System.Drawing.Point(13, 18)
        Me.chkCleanPrivacy.Name = "chkCleanPrivacy"
        Me.chkCleanPrivacy.Size = New System.Drawing.Size(145, 21)
        Me.chkCleanPrivacy.TabIndex = 10
        Me.chkCleanPrivacy.Text = "Clear privacy history"
        Me.chkCleanPrivacy.UseVisualStyleBackColor = True
        '
        'chkDefragRegistry
        '
        Me.chkDefragRegistry.AutoSize = True
        Me.chkDefragRegistry.Location = New System.Drawing.Point(13, 49)
        Me.chkDefragRegistry.Name = "chkDefragRegistry"
        Me.chkDefragRegistry.Size = New System.Drawing.Size(249, 21)
        Me.chkDefragRegistry.TabIndex = 34
        Me.chkDefragRegistry.Text = "Defrag Registry after clean completed"
        Me.chkDefragRegistry.UseVisualStyleBackColor = True
        '
        'lblLastCleanDate
        '
        Me.lblLastCleanDate.AutoSize = True
        Me.lblLastCleanDate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLastCleanDate.Location = New System.Drawing.Point(33, 287)
        Me.lblLastCleanDate.Name = "lblLastCleanDate"
        Me.lblLastCleanDate.Size = New System.Drawing.Size(0, 17)
        Me.lblLastCleanDate.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTip2)
        Me.GroupBox1.Controls.Add(Me.lblRemainSecond)
        Me.GroupBox1.Controls.Add(Me.lblTip1)
        Me.GroupBox1.Controls.Add(Me.PBPause)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 51)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 61)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'PBPause
        '
        Me.PBPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBPause.Location = New System.Drawing.Point(364, 18)
        Me.PBPause.Name = "PBPause"
        Me.PBPause.Size = New System.Drawing.Size(32, 32)
        Me.PBPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBPause.TabIndex = 6
        Me.PBPause.TabStop = False
        '
        'btnXCreateTask
        '
        Me.btnXCreateTask.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXCreateTask.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXCreateTask.Location = New System.Drawing.Point(8, 327)
        Me.btnXCreateTask.Name = "btnXCreateTask"
        Me.btnXCreateTask.Size = New System.Drawing.Size(86, 29)
        Me.btnXCreateTask.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXCreateTask.TabIndex = 11
        Me.btnXCreateTask.Text = "Create Task"
        '
        'btnXCancel
        '
        Me.btnXCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnXCancel.Location = New System.Drawing.Point(420, 327)
        Me.btnXCancel.Name = "btnXCancel"
        Me.btnXCancel.Size = New System.Drawing.Size(86, 29)
        Me.btnXCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXCancel.TabIndex = 13
        Me.btnXCancel.Text = "Cancel"
        '
        'btnXStartNow
        '
        Me.btnXStartNow.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXStartNow.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXStartNow.Location = New System.Drawing.Point(327, 327)
        Me.btnXStartNow.Name = "btnXStartNow"
        Me.btnXStartNow.Size = New System.Drawing.Size(86, 29)
        Me.btnXStartNow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXStartNow.TabIndex = 12
        Me.btnXStartNow.Text = "Start"
        '
        'CountdownTimer
        '
        Me.CountdownTimer.Interval = 1000
        '
        'HelpBalloon
        '
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnXStartNow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnXCancel
        Me.ClientSize = New System.Drawing.Size(513, 362)
        Me.Controls.Add(Me.btnXCancel)
        Me.Controls.Add(Me.btnXStartNow)
        Me.Controls.Add(Me.btnXCreateTask)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PBPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        ComponentLocalization.ControlResourceLoader.load_resources(Me)

    End Sub
    Friend WithEvents lblTip1 As System.Windows.Forms.Label
    Friend WithEvents lblRemainSecond As System.Windows.Forms.Label
    Friend WithEvents lblTip2 As System.Windows.Forms.Label
    Friend WithEvents chkShutdownAfterClean As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CountdownTimer As System.Windows.Forms.Timer
    Friend WithEvents chkDisableFinishBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkCleanPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastCleanDate As System.Windows.Forms.Label
    Friend WithEvents chkDefragRegistry As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PBPause As System.Windows.Forms.PictureBox
    Friend WithEvents LLCleanPrivacyOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpBalloon As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents btnXCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnXStartNow As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnXCreateTask As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
