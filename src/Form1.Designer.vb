<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnMonth = New System.Windows.Forms.Button()
        Me.txtChristDate = New System.Windows.Forms.TextBox()
        Me.btnToday = New System.Windows.Forms.Button()
        Me.checkSynced = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnMonthEvents = New System.Windows.Forms.Button()
        Me.btnAddSec = New System.Windows.Forms.Button()
        Me.btnSubSec = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.islam = New System.Windows.Forms.CheckBox()
        Me.radioExcelCal = New System.Windows.Forms.RadioButton()
        Me.christ = New System.Windows.Forms.CheckBox()
        Me.radioExcelList = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.comboEventsFile = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.numiYear = New System.Windows.Forms.NumericUpDown()
        Me.numiDate = New System.Windows.Forms.NumericUpDown()
        Me.comboiMonth = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picAdd = New System.Windows.Forms.PictureBox()
        Me.picSettings = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btnMinimize = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.numiYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numiDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnMonth
        '
        Me.btnMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMonth.Location = New System.Drawing.Point(24, 198)
        Me.btnMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMonth.Name = "btnMonth"
        Me.btnMonth.Size = New System.Drawing.Size(132, 29)
        Me.btnMonth.TabIndex = 3
        Me.btnMonth.Text = "Fasting Calender"
        Me.btnMonth.UseVisualStyleBackColor = True
        '
        'txtChristDate
        '
        Me.txtChristDate.Enabled = False
        Me.txtChristDate.Location = New System.Drawing.Point(140, 120)
        Me.txtChristDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChristDate.Name = "txtChristDate"
        Me.txtChristDate.Size = New System.Drawing.Size(297, 22)
        Me.txtChristDate.TabIndex = 0
        '
        'btnToday
        '
        Me.btnToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnToday.Location = New System.Drawing.Point(300, 198)
        Me.btnToday.Margin = New System.Windows.Forms.Padding(4)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(63, 29)
        Me.btnToday.TabIndex = 7
        Me.btnToday.Text = "Reset"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'checkSynced
        '
        Me.checkSynced.AutoSize = True
        Me.checkSynced.Location = New System.Drawing.Point(492, 140)
        Me.checkSynced.Margin = New System.Windows.Forms.Padding(4)
        Me.checkSynced.Name = "checkSynced"
        Me.checkSynced.Size = New System.Drawing.Size(18, 17)
        Me.checkSynced.TabIndex = 7
        Me.checkSynced.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label3.Location = New System.Drawing.Point(20, 156)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Today (Islamic):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Location = New System.Drawing.Point(20, 125)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Today (Christian):"
        '
        'btnMonthEvents
        '
        Me.btnMonthEvents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMonthEvents.Location = New System.Drawing.Point(163, 198)
        Me.btnMonthEvents.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMonthEvents.Name = "btnMonthEvents"
        Me.btnMonthEvents.Size = New System.Drawing.Size(132, 29)
        Me.btnMonthEvents.TabIndex = 4
        Me.btnMonthEvents.Text = "Event Calander"
        Me.btnMonthEvents.UseVisualStyleBackColor = True
        '
        'btnAddSec
        '
        Me.btnAddSec.Enabled = False
        Me.btnAddSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddSec.Location = New System.Drawing.Point(459, 119)
        Me.btnAddSec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddSec.Name = "btnAddSec"
        Me.btnAddSec.Size = New System.Drawing.Size(20, 29)
        Me.btnAddSec.TabIndex = 8
        Me.btnAddSec.Text = ">"
        Me.btnAddSec.UseVisualStyleBackColor = True
        '
        'btnSubSec
        '
        Me.btnSubSec.Enabled = False
        Me.btnSubSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSubSec.Location = New System.Drawing.Point(440, 119)
        Me.btnSubSec.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubSec.Name = "btnSubSec"
        Me.btnSubSec.Size = New System.Drawing.Size(20, 29)
        Me.btnSubSec.TabIndex = 5
        Me.btnSubSec.Text = "<"
        Me.btnSubSec.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(21, -2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 29)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Important Dates"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.islam)
        Me.GroupBox1.Controls.Add(Me.radioExcelCal)
        Me.GroupBox1.Controls.Add(Me.christ)
        Me.GroupBox1.Controls.Add(Me.radioExcelList)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Location = New System.Drawing.Point(20, 56)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(484, 54)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output Options"
        '
        'islam
        '
        Me.islam.AutoSize = True
        Me.islam.Location = New System.Drawing.Point(458, 22)
        Me.islam.Margin = New System.Windows.Forms.Padding(4)
        Me.islam.Name = "islam"
        Me.islam.Size = New System.Drawing.Size(18, 17)
        Me.islam.TabIndex = 24
        Me.islam.UseVisualStyleBackColor = True
        '
        'radioExcelCal
        '
        Me.radioExcelCal.AutoSize = True
        Me.radioExcelCal.Checked = True
        Me.radioExcelCal.Location = New System.Drawing.Point(9, 23)
        Me.radioExcelCal.Margin = New System.Windows.Forms.Padding(4)
        Me.radioExcelCal.Name = "radioExcelCal"
        Me.radioExcelCal.Size = New System.Drawing.Size(86, 21)
        Me.radioExcelCal.TabIndex = 1
        Me.radioExcelCal.TabStop = True
        Me.radioExcelCal.Text = "Calander"
        Me.radioExcelCal.UseVisualStyleBackColor = True
        '
        'christ
        '
        Me.christ.AutoSize = True
        Me.christ.Location = New System.Drawing.Point(441, 22)
        Me.christ.Margin = New System.Windows.Forms.Padding(4)
        Me.christ.Name = "christ"
        Me.christ.Size = New System.Drawing.Size(18, 17)
        Me.christ.TabIndex = 23
        Me.christ.UseVisualStyleBackColor = True
        '
        'radioExcelList
        '
        Me.radioExcelList.AutoSize = True
        Me.radioExcelList.Location = New System.Drawing.Point(120, 22)
        Me.radioExcelList.Margin = New System.Windows.Forms.Padding(4)
        Me.radioExcelList.Name = "radioExcelList"
        Me.radioExcelList.Size = New System.Drawing.Size(51, 21)
        Me.radioExcelList.TabIndex = 0
        Me.radioExcelList.Text = "List"
        Me.radioExcelList.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.comboEventsFile)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.numiYear)
        Me.Panel1.Controls.Add(Me.numiDate)
        Me.Panel1.Controls.Add(Me.comboiMonth)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.picAdd)
        Me.Panel1.Controls.Add(Me.checkSynced)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.picSettings)
        Me.Panel1.Controls.Add(Me.txtChristDate)
        Me.Panel1.Controls.Add(Me.btnSubSec)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnToday)
        Me.Panel1.Controls.Add(Me.btnAddSec)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnMonth)
        Me.Panel1.Controls.Add(Me.btnMonthEvents)
        Me.Panel1.Location = New System.Drawing.Point(-8, 31)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 265)
        Me.Panel1.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label6.Location = New System.Drawing.Point(20, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Date Source"
        '
        'comboEventsFile
        '
        Me.comboEventsFile.FormattingEnabled = True
        Me.comboEventsFile.Location = New System.Drawing.Point(113, 22)
        Me.comboEventsFile.Name = "comboEventsFile"
        Me.comboEventsFile.Size = New System.Drawing.Size(202, 24)
        Me.comboEventsFile.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label4.Location = New System.Drawing.Point(472, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 29)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "?"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(371, 198)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 29)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Update Date"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'numiYear
        '
        Me.numiYear.Enabled = False
        Me.numiYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numiYear.Location = New System.Drawing.Point(393, 152)
        Me.numiYear.Margin = New System.Windows.Forms.Padding(4)
        Me.numiYear.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numiYear.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numiYear.Name = "numiYear"
        Me.numiYear.Size = New System.Drawing.Size(84, 24)
        Me.numiYear.TabIndex = 22
        Me.numiYear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numiDate
        '
        Me.numiDate.Enabled = False
        Me.numiDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numiDate.Location = New System.Drawing.Point(329, 152)
        Me.numiDate.Margin = New System.Windows.Forms.Padding(4)
        Me.numiDate.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numiDate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numiDate.Name = "numiDate"
        Me.numiDate.Size = New System.Drawing.Size(63, 24)
        Me.numiDate.TabIndex = 21
        Me.numiDate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'comboiMonth
        '
        Me.comboiMonth.Enabled = False
        Me.comboiMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboiMonth.FormattingEnabled = True
        Me.comboiMonth.Location = New System.Drawing.Point(140, 152)
        Me.comboiMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.comboiMonth.Name = "comboiMonth"
        Me.comboiMonth.Size = New System.Drawing.Size(187, 25)
        Me.comboiMonth.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(471, 223)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Feedback"
        '
        'picAdd
        '
        Me.picAdd.BackgroundImage = My.Resources.Resources.myAdd
        Me.picAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picAdd.Location = New System.Drawing.Point(512, 41)
        Me.picAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(31, 27)
        Me.picAdd.TabIndex = 18
        Me.picAdd.TabStop = False
        '
        'picSettings
        '
        Me.picSettings.BackgroundImage = CType(resources.GetObject("picSettings.BackgroundImage"), System.Drawing.Image)
        Me.picSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSettings.Location = New System.Drawing.Point(512, 7)
        Me.picSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.picSettings.Name = "picSettings"
        Me.picSettings.Size = New System.Drawing.Size(28, 26)
        Me.picSettings.TabIndex = 15
        Me.picSettings.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(2, 377)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(553, 123)
        Me.RichTextBox1.TabIndex = 17
        Me.RichTextBox1.Text = ""
        '
        'btnMinimize
        '
        Me.btnMinimize.BackColor = System.Drawing.Color.LightSeaGreen
        Me.btnMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMinimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimize.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnMinimize.Location = New System.Drawing.Point(492, 2)
        Me.btnMinimize.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(24, 23)
        Me.btnMinimize.TabIndex = 19
        Me.btnMinimize.Text = "-"
        Me.btnMinimize.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.DarkRed
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnClose.Location = New System.Drawing.Point(512, 2)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 23)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'BackgroundWorker1
        '
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(2, 303)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(539, 67)
        Me.WebBrowser1.TabIndex = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(540, 282)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.btnMinimize)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Important Dates"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numiYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numiDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnMonth As System.Windows.Forms.Button
    Friend WithEvents txtChristDate As System.Windows.Forms.TextBox
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddSec As System.Windows.Forms.Button
    Friend WithEvents btnSubSec As System.Windows.Forms.Button
    Friend WithEvents btnMonthEvents As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radioExcelList As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radioExcelCal As System.Windows.Forms.RadioButton
    Friend WithEvents checkSynced As System.Windows.Forms.CheckBox
    Friend WithEvents picSettings As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picAdd As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents comboiMonth As System.Windows.Forms.ComboBox
    Friend WithEvents numiYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents numiDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents islam As System.Windows.Forms.CheckBox
    Friend WithEvents christ As System.Windows.Forms.CheckBox
    Friend WithEvents btnMinimize As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents comboEventsFile As System.Windows.Forms.ComboBox
End Class
