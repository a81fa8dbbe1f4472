Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigForm))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDirectories = New System.Windows.Forms.Label()
        Me.txtDirectories = New System.Windows.Forms.TextBox()
        Me.lblInfoText = New System.Windows.Forms.Label()
        Me.cbDisplay = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cbCaptionFormat = New System.Windows.Forms.ComboBox()
        Me.lblCaptionInfo = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.gbOtherOptions = New System.Windows.Forms.GroupBox()
        Me.chbShowClock = New System.Windows.Forms.CheckBox()
        Me.chbDimScreen = New System.Windows.Forms.CheckBox()
        Me.chbBoldCaption = New System.Windows.Forms.CheckBox()
        Me.chbUseLowercase = New System.Windows.Forms.CheckBox()
        Me.lblAdditional = New System.Windows.Forms.Label()
        Me.cbAdditionalTypes = New System.Windows.Forms.ComboBox()
        Me.lblWhereQuotes = New System.Windows.Forms.Label()
        Me.cbQuote = New System.Windows.Forms.ComboBox()
        Me.tpCustom = New System.Windows.Forms.TabPage()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.lblExample = New System.Windows.Forms.Label()
        Me.lblCustomQuotes = New System.Windows.Forms.Label()
        Me.txtQuotes = New System.Windows.Forms.TextBox()
        Me.tpAdvanced = New System.Windows.Forms.TabPage()
        Me.lblSidebarPosition = New System.Windows.Forms.Label()
        Me.cbSidebarPosition = New System.Windows.Forms.ComboBox()
        Me.cbPhotoBackColor = New System.Windows.Forms.ComboBox()
        Me.lblPhotoCollageBackColor = New System.Windows.Forms.Label()
        Me.lblPhotoCaptionColor = New System.Windows.Forms.Label()
        Me.lblSidebarInfoColor = New System.Windows.Forms.Label()
        Me.lblSidebarDateColor = New System.Windows.Forms.Label()
        Me.lblSidebarColor = New System.Windows.Forms.Label()
        Me.cbPhotoCaptionColor = New System.Windows.Forms.ComboBox()
        Me.cbSidebarInfoColor = New System.Windows.Forms.ComboBox()
        Me.cbSidebarDateColor = New System.Windows.Forms.ComboBox()
        Me.cbSidebarColor = New System.Windows.Forms.ComboBox()
        Me.nudPercentWords = New System.Windows.Forms.NumericUpDown()
        Me.lblFontSidebarDate = New System.Windows.Forms.Label()
        Me.lblWord = New System.Windows.Forms.Label()
        Me.cbFontSidebarDate = New System.Windows.Forms.ComboBox()
        Me.nudPercentQuotes = New System.Windows.Forms.NumericUpDown()
        Me.nudFontSidebarDateSize = New System.Windows.Forms.NumericUpDown()
        Me.lblQuote = New System.Windows.Forms.Label()
        Me.nudFontSidebarSize = New System.Windows.Forms.NumericUpDown()
        Me.nudFontPhotoSize = New System.Windows.Forms.NumericUpDown()
        Me.lblFontSidebar = New System.Windows.Forms.Label()
        Me.lblFontCaption = New System.Windows.Forms.Label()
        Me.cbFontSidebar = New System.Windows.Forms.ComboBox()
        Me.cbFontPhoto = New System.Windows.Forms.ComboBox()
        Me.lblCaptionDateFormat = New System.Windows.Forms.Label()
        Me.txtDateTimeFormat = New System.Windows.Forms.TextBox()
        Me.lblInfoSeconds = New System.Windows.Forms.Label()
        Me.nudInfoInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblOpacity = New System.Windows.Forms.Label()
        Me.nudOpacity = New System.Windows.Forms.NumericUpDown()
        Me.nudInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblPhotoSeconds = New System.Windows.Forms.Label()
        Me.tpNotes = New System.Windows.Forms.TabPage()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.tpAbout = New System.Windows.Forms.TabPage()
        Me.chbAllBlacks = New System.Windows.Forms.CheckBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.tabMain.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.gbOtherOptions.SuspendLayout()
        Me.tpCustom.SuspendLayout()
        Me.tpAdvanced.SuspendLayout()
        CType(Me.nudPercentWords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPercentQuotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontSidebarDateSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontSidebarSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontPhotoSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInfoInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNotes.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(505, 457)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 42
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDirectories
        '
        Me.lblDirectories.AutoSize = True
        Me.lblDirectories.Location = New System.Drawing.Point(6, 9)
        Me.lblDirectories.Name = "lblDirectories"
        Me.lblDirectories.Size = New System.Drawing.Size(196, 13)
        Me.lblDirectories.TabIndex = 0
        Me.lblDirectories.Text = "Directories to check (each on new line):"
        '
        'txtDirectories
        '
        Me.txtDirectories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDirectories.Location = New System.Drawing.Point(5, 30)
        Me.txtDirectories.Multiline = True
        Me.txtDirectories.Name = "txtDirectories"
        Me.txtDirectories.Size = New System.Drawing.Size(558, 263)
        Me.txtDirectories.TabIndex = 1
        '
        'lblInfoText
        '
        Me.lblInfoText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfoText.AutoSize = True
        Me.lblInfoText.Location = New System.Drawing.Point(6, 308)
        Me.lblInfoText.Name = "lblInfoText"
        Me.lblInfoText.Size = New System.Drawing.Size(191, 13)
        Me.lblInfoText.TabIndex = 2
        Me.lblInfoText.Text = "Display Sidebar text on which monitor:"
        '
        'cbDisplay
        '
        Me.cbDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDisplay.FormattingEnabled = True
        Me.cbDisplay.Items.AddRange(New Object() {"None", "All", "Primary", "NonPrimary (s)"})
        Me.cbDisplay.Location = New System.Drawing.Point(242, 305)
        Me.cbDisplay.Name = "cbDisplay"
        Me.cbDisplay.Size = New System.Drawing.Size(128, 21)
        Me.cbDisplay.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSave.Location = New System.Drawing.Point(424, 457)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 41
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cbCaptionFormat
        '
        Me.cbCaptionFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCaptionFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCaptionFormat.FormattingEnabled = True
        Me.cbCaptionFormat.Items.AddRange(New Object() {"None", "Caption", "Date", "Caption + Date"})
        Me.cbCaptionFormat.Location = New System.Drawing.Point(242, 330)
        Me.cbCaptionFormat.Name = "cbCaptionFormat"
        Me.cbCaptionFormat.Size = New System.Drawing.Size(128, 21)
        Me.cbCaptionFormat.TabIndex = 5
        '
        'lblCaptionInfo
        '
        Me.lblCaptionInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCaptionInfo.AutoSize = True
        Me.lblCaptionInfo.Location = New System.Drawing.Point(6, 333)
        Me.lblCaptionInfo.Name = "lblCaptionInfo"
        Me.lblCaptionInfo.Size = New System.Drawing.Size(223, 13)
        Me.lblCaptionInfo.TabIndex = 4
        Me.lblCaptionInfo.Text = "Photo caption contents (date is Date Taken):"
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpGeneral)
        Me.tabMain.Controls.Add(Me.tpCustom)
        Me.tabMain.Controls.Add(Me.tpAdvanced)
        Me.tabMain.Controls.Add(Me.tpNotes)
        Me.tabMain.Controls.Add(Me.tpAbout)
        Me.tabMain.Location = New System.Drawing.Point(5, 5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(580, 447)
        Me.tabMain.TabIndex = 13
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.gbOtherOptions)
        Me.tpGeneral.Controls.Add(Me.lblAdditional)
        Me.tpGeneral.Controls.Add(Me.cbAdditionalTypes)
        Me.tpGeneral.Controls.Add(Me.lblWhereQuotes)
        Me.tpGeneral.Controls.Add(Me.cbQuote)
        Me.tpGeneral.Controls.Add(Me.lblDirectories)
        Me.tpGeneral.Controls.Add(Me.lblCaptionInfo)
        Me.tpGeneral.Controls.Add(Me.cbCaptionFormat)
        Me.tpGeneral.Controls.Add(Me.txtDirectories)
        Me.tpGeneral.Controls.Add(Me.lblInfoText)
        Me.tpGeneral.Controls.Add(Me.cbDisplay)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(572, 421)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General Setup"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'gbOtherOptions
        '
        Me.gbOtherOptions.Controls.Add(Me.chbShowClock)
        Me.gbOtherOptions.Controls.Add(Me.chbDimScreen)
        Me.gbOtherOptions.Controls.Add(Me.chbBoldCaption)
        Me.gbOtherOptions.Controls.Add(Me.chbUseLowercase)
        Me.gbOtherOptions.Location = New System.Drawing.Point(376, 299)
        Me.gbOtherOptions.Name = "gbOtherOptions"
        Me.gbOtherOptions.Size = New System.Drawing.Size(187, 116)
        Me.gbOtherOptions.TabIndex = 14
        Me.gbOtherOptions.TabStop = False
        Me.gbOtherOptions.Text = "Other Options:"
        '
        'chbShowClock
        '
        Me.chbShowClock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbShowClock.AutoSize = True
        Me.chbShowClock.Location = New System.Drawing.Point(9, 20)
        Me.chbShowClock.Name = "chbShowClock"
        Me.chbShowClock.Size = New System.Drawing.Size(138, 17)
        Me.chbShowClock.TabIndex = 10
        Me.chbShowClock.Text = "Show the date and time"
        Me.chbShowClock.UseVisualStyleBackColor = True
        '
        'chbDimScreen
        '
        Me.chbDimScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbDimScreen.AutoSize = True
        Me.chbDimScreen.Location = New System.Drawing.Point(9, 89)
        Me.chbDimScreen.Name = "chbDimScreen"
        Me.chbDimScreen.Size = New System.Drawing.Size(154, 17)
        Me.chbDimScreen.TabIndex = 13
        Me.chbDimScreen.Text = "Dim screen to sidebar color"
        Me.chbDimScreen.UseVisualStyleBackColor = True
        '
        'chbBoldCaption
        '
        Me.chbBoldCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbBoldCaption.AutoSize = True
        Me.chbBoldCaption.Location = New System.Drawing.Point(9, 43)
        Me.chbBoldCaption.Name = "chbBoldCaption"
        Me.chbBoldCaption.Size = New System.Drawing.Size(120, 17)
        Me.chbBoldCaption.TabIndex = 11
        Me.chbBoldCaption.Text = "Bold photo captions"
        Me.chbBoldCaption.UseVisualStyleBackColor = True
        '
        'chbUseLowercase
        '
        Me.chbUseLowercase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbUseLowercase.AutoSize = True
        Me.chbUseLowercase.Location = New System.Drawing.Point(9, 66)
        Me.chbUseLowercase.Name = "chbUseLowercase"
        Me.chbUseLowercase.Size = New System.Drawing.Size(146, 17)
        Me.chbUseLowercase.TabIndex = 12
        Me.chbUseLowercase.Text = "Change text to lowercase"
        Me.chbUseLowercase.UseVisualStyleBackColor = True
        '
        'lblAdditional
        '
        Me.lblAdditional.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAdditional.AutoSize = True
        Me.lblAdditional.Location = New System.Drawing.Point(6, 387)
        Me.lblAdditional.Name = "lblAdditional"
        Me.lblAdditional.Size = New System.Drawing.Size(89, 13)
        Me.lblAdditional.TabIndex = 8
        Me.lblAdditional.Text = "Also show these:"
        '
        'cbAdditionalTypes
        '
        Me.cbAdditionalTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAdditionalTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAdditionalTypes.FormattingEnabled = True
        Me.cbAdditionalTypes.Items.AddRange(New Object() {"None", "All", "Word Definitions", "World Events"})
        Me.cbAdditionalTypes.Location = New System.Drawing.Point(242, 384)
        Me.cbAdditionalTypes.Name = "cbAdditionalTypes"
        Me.cbAdditionalTypes.Size = New System.Drawing.Size(128, 21)
        Me.cbAdditionalTypes.TabIndex = 9
        '
        'lblWhereQuotes
        '
        Me.lblWhereQuotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWhereQuotes.AutoSize = True
        Me.lblWhereQuotes.Location = New System.Drawing.Point(6, 360)
        Me.lblWhereQuotes.Name = "lblWhereQuotes"
        Me.lblWhereQuotes.Size = New System.Drawing.Size(93, 13)
        Me.lblWhereQuotes.TabIndex = 6
        Me.lblWhereQuotes.Text = "Source of quotes:"
        '
        'cbQuote
        '
        Me.cbQuote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbQuote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQuote.FormattingEnabled = True
        Me.cbQuote.Items.AddRange(New Object() {"None", "All Quotes", "Built-in Quotes", "Custom Quotes", "Events or Words Only"})
        Me.cbQuote.Location = New System.Drawing.Point(242, 357)
        Me.cbQuote.Name = "cbQuote"
        Me.cbQuote.Size = New System.Drawing.Size(128, 21)
        Me.cbQuote.TabIndex = 7
        '
        'tpCustom
        '
        Me.tpCustom.Controls.Add(Me.lblTip)
        Me.tpCustom.Controls.Add(Me.lblExample)
        Me.tpCustom.Controls.Add(Me.lblCustomQuotes)
        Me.tpCustom.Controls.Add(Me.txtQuotes)
        Me.tpCustom.Location = New System.Drawing.Point(4, 22)
        Me.tpCustom.Name = "tpCustom"
        Me.tpCustom.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCustom.Size = New System.Drawing.Size(572, 421)
        Me.tpCustom.TabIndex = 1
        Me.tpCustom.Text = "Custom Quotes"
        Me.tpCustom.UseVisualStyleBackColor = True
        '
        'lblTip
        '
        Me.lblTip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTip.AutoSize = True
        Me.lblTip.Location = New System.Drawing.Point(368, 401)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(188, 13)
        Me.lblTip.TabIndex = 6
        Me.lblTip.Text = "(tip: use > for a newline in the quote)"
        '
        'lblExample
        '
        Me.lblExample.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExample.AutoSize = True
        Me.lblExample.Location = New System.Drawing.Point(3, 401)
        Me.lblExample.Name = "lblExample"
        Me.lblExample.Size = New System.Drawing.Size(188, 13)
        Me.lblExample.TabIndex = 5
        Me.lblExample.Text = "Example: This is quote|Quote Author."
        '
        'lblCustomQuotes
        '
        Me.lblCustomQuotes.AutoSize = True
        Me.lblCustomQuotes.Location = New System.Drawing.Point(6, 9)
        Me.lblCustomQuotes.Name = "lblCustomQuotes"
        Me.lblCustomQuotes.Size = New System.Drawing.Size(363, 13)
        Me.lblCustomQuotes.TabIndex = 4
        Me.lblCustomQuotes.Text = "Enter custom quotes (each quote on seperate line, pipe seperate author):"
        '
        'txtQuotes
        '
        Me.txtQuotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuotes.Location = New System.Drawing.Point(5, 30)
        Me.txtQuotes.Multiline = True
        Me.txtQuotes.Name = "txtQuotes"
        Me.txtQuotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtQuotes.Size = New System.Drawing.Size(561, 368)
        Me.txtQuotes.TabIndex = 1
        '
        'tpAdvanced
        '
        Me.tpAdvanced.Controls.Add(Me.lblSidebarPosition)
        Me.tpAdvanced.Controls.Add(Me.cbSidebarPosition)
        Me.tpAdvanced.Controls.Add(Me.cbPhotoBackColor)
        Me.tpAdvanced.Controls.Add(Me.lblPhotoCollageBackColor)
        Me.tpAdvanced.Controls.Add(Me.lblPhotoCaptionColor)
        Me.tpAdvanced.Controls.Add(Me.lblSidebarInfoColor)
        Me.tpAdvanced.Controls.Add(Me.lblSidebarDateColor)
        Me.tpAdvanced.Controls.Add(Me.lblSidebarColor)
        Me.tpAdvanced.Controls.Add(Me.cbPhotoCaptionColor)
        Me.tpAdvanced.Controls.Add(Me.cbSidebarInfoColor)
        Me.tpAdvanced.Controls.Add(Me.cbSidebarDateColor)
        Me.tpAdvanced.Controls.Add(Me.cbSidebarColor)
        Me.tpAdvanced.Controls.Add(Me.nudPercentWords)
        Me.tpAdvanced.Controls.Add(Me.lblFontSidebarDate)
        Me.tpAdvanced.Controls.Add(Me.lblWord)
        Me.tpAdvanced.Controls.Add(Me.cbFontSidebarDate)
        Me.tpAdvanced.Controls.Add(Me.nudPercentQuotes)
        Me.tpAdvanced.Controls.Add(Me.nudFontSidebarDateSize)
        Me.tpAdvanced.Controls.Add(Me.lblQuote)
        Me.tpAdvanced.Controls.Add(Me.nudFontSidebarSize)
        Me.tpAdvanced.Controls.Add(Me.nudFontPhotoSize)
        Me.tpAdvanced.Controls.Add(Me.lblFontSidebar)
        Me.tpAdvanced.Controls.Add(Me.lblFontCaption)
        Me.tpAdvanced.Controls.Add(Me.cbFontSidebar)
        Me.tpAdvanced.Controls.Add(Me.cbFontPhoto)
        Me.tpAdvanced.Controls.Add(Me.lblCaptionDateFormat)
        Me.tpAdvanced.Controls.Add(Me.txtDateTimeFormat)
        Me.tpAdvanced.Controls.Add(Me.lblInfoSeconds)
        Me.tpAdvanced.Controls.Add(Me.nudInfoInterval)
        Me.tpAdvanced.Controls.Add(Me.lblOpacity)
        Me.tpAdvanced.Controls.Add(Me.nudOpacity)
        Me.tpAdvanced.Controls.Add(Me.nudInterval)
        Me.tpAdvanced.Controls.Add(Me.lblPhotoSeconds)
        Me.tpAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tpAdvanced.Name = "tpAdvanced"
        Me.tpAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAdvanced.Size = New System.Drawing.Size(572, 421)
        Me.tpAdvanced.TabIndex = 2
        Me.tpAdvanced.Text = "Advanced Controls"
        Me.tpAdvanced.UseVisualStyleBackColor = True
        '
        'lblSidebarPosition
        '
        Me.lblSidebarPosition.AutoSize = True
        Me.lblSidebarPosition.Location = New System.Drawing.Point(6, 395)
        Me.lblSidebarPosition.Name = "lblSidebarPosition"
        Me.lblSidebarPosition.Size = New System.Drawing.Size(202, 13)
        Me.lblSidebarPosition.TabIndex = 32
        Me.lblSidebarPosition.Text = "Where the Sidebar should be positioned:"
        '
        'cbSidebarPosition
        '
        Me.cbSidebarPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSidebarPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSidebarPosition.FormattingEnabled = True
        Me.cbSidebarPosition.Items.AddRange(New Object() {"Right", "Left"})
        Me.cbSidebarPosition.Location = New System.Drawing.Point(369, 392)
        Me.cbSidebarPosition.Name = "cbSidebarPosition"
        Me.cbSidebarPosition.Size = New System.Drawing.Size(197, 21)
        Me.cbSidebarPosition.TabIndex = 33
        '
        'cbPhotoBackColor
        '
        Me.cbPhotoBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbPhotoBackColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPhotoBackColor.FormattingEnabled = True
        Me.cbPhotoBackColor.Location = New System.Drawing.Point(369, 365)
        Me.cbPhotoBackColor.Name = "cbPhotoBackColor"
        Me.cbPhotoBackColor.Size = New System.Drawing.Size(197, 21)
        Me.cbPhotoBackColor.TabIndex = 31
        '
        'lblPhotoCollageBackColor
        '
        Me.lblPhotoCollageBackColor.AutoSize = True
        Me.lblPhotoCollageBackColor.Location = New System.Drawing.Point(6, 368)
        Me.lblPhotoCollageBackColor.Name = "lblPhotoCollageBackColor"
        Me.lblPhotoCollageBackColor.Size = New System.Drawing.Size(304, 13)
        Me.lblPhotoCollageBackColor.TabIndex = 30
        Me.lblPhotoCollageBackColor.Text = "Photo collage color (the photo background) (default is White):"
        '
        'lblPhotoCaptionColor
        '
        Me.lblPhotoCaptionColor.AutoSize = True
        Me.lblPhotoCaptionColor.Location = New System.Drawing.Point(6, 341)
        Me.lblPhotoCaptionColor.Name = "lblPhotoCaptionColor"
        Me.lblPhotoCaptionColor.Size = New System.Drawing.Size(208, 13)
        Me.lblPhotoCaptionColor.TabIndex = 28
        Me.lblPhotoCaptionColor.Text = "Photo caption font color (default is Black):"
        '
        'lblSidebarInfoColor
        '
        Me.lblSidebarInfoColor.AutoSize = True
        Me.lblSidebarInfoColor.Location = New System.Drawing.Point(6, 314)
        Me.lblSidebarInfoColor.Name = "lblSidebarInfoColor"
        Me.lblSidebarInfoColor.Size = New System.Drawing.Size(304, 13)
        Me.lblSidebarInfoColor.TabIndex = 26
        Me.lblSidebarInfoColor.Text = "Sidebar info (ie. quote, event...) font color (default is White):"
        '
        'lblSidebarDateColor
        '
        Me.lblSidebarDateColor.AutoSize = True
        Me.lblSidebarDateColor.Location = New System.Drawing.Point(6, 287)
        Me.lblSidebarDateColor.Name = "lblSidebarDateColor"
        Me.lblSidebarDateColor.Size = New System.Drawing.Size(231, 13)
        Me.lblSidebarDateColor.TabIndex = 24
        Me.lblSidebarDateColor.Text = "Sidebar date/time font color (default is White):"
        '
        'lblSidebarColor
        '
        Me.lblSidebarColor.AutoSize = True
        Me.lblSidebarColor.Location = New System.Drawing.Point(6, 260)
        Me.lblSidebarColor.Name = "lblSidebarColor"
        Me.lblSidebarColor.Size = New System.Drawing.Size(214, 13)
        Me.lblSidebarColor.TabIndex = 22
        Me.lblSidebarColor.Text = "Sidebar background color (default is Black):"
        '
        'cbPhotoCaptionColor
        '
        Me.cbPhotoCaptionColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbPhotoCaptionColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPhotoCaptionColor.FormattingEnabled = True
        Me.cbPhotoCaptionColor.Location = New System.Drawing.Point(369, 338)
        Me.cbPhotoCaptionColor.Name = "cbPhotoCaptionColor"
        Me.cbPhotoCaptionColor.Size = New System.Drawing.Size(197, 21)
        Me.cbPhotoCaptionColor.TabIndex = 29
        '
        'cbSidebarInfoColor
        '
        Me.cbSidebarInfoColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSidebarInfoColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSidebarInfoColor.FormattingEnabled = True
        Me.cbSidebarInfoColor.Location = New System.Drawing.Point(369, 311)
        Me.cbSidebarInfoColor.Name = "cbSidebarInfoColor"
        Me.cbSidebarInfoColor.Size = New System.Drawing.Size(197, 21)
        Me.cbSidebarInfoColor.TabIndex = 27
        '
        'cbSidebarDateColor
        '
        Me.cbSidebarDateColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSidebarDateColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSidebarDateColor.FormattingEnabled = True
        Me.cbSidebarDateColor.Location = New System.Drawing.Point(369, 284)
        Me.cbSidebarDateColor.Name = "cbSidebarDateColor"
        Me.cbSidebarDateColor.Size = New System.Drawing.Size(197, 21)
        Me.cbSidebarDateColor.TabIndex = 25
        '
        'cbSidebarColor
        '
        Me.cbSidebarColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSidebarColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSidebarColor.FormattingEnabled = True
        Me.cbSidebarColor.Location = New System.Drawing.Point(369, 257)
        Me.cbSidebarColor.Name = "cbSidebarColor"
        Me.cbSidebarColor.Size = New System.Drawing.Size(197, 21)
        Me.cbSidebarColor.TabIndex = 23
        '
        'nudPercentWords
        '
        Me.nudPercentWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPercentWords.Location = New System.Drawing.Point(369, 230)
        Me.nudPercentWords.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPercentWords.Name = "nudPercentWords"
        Me.nudPercentWords.Size = New System.Drawing.Size(197, 21)
        Me.nudPercentWords.TabIndex = 21
        Me.nudPercentWords.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblFontSidebarDate
        '
        Me.lblFontSidebarDate.AutoSize = True
        Me.lblFontSidebarDate.Location = New System.Drawing.Point(6, 178)
        Me.lblFontSidebarDate.Name = "lblFontSidebarDate"
        Me.lblFontSidebarDate.Size = New System.Drawing.Size(295, 13)
        Me.lblFontSidebarDate.TabIndex = 15
        Me.lblFontSidebarDate.Text = "Font to use for Sidebar date/time (default is Segoe UI / 60):"
        '
        'lblWord
        '
        Me.lblWord.AutoSize = True
        Me.lblWord.Location = New System.Drawing.Point(6, 232)
        Me.lblWord.Name = "lblWord"
        Me.lblWord.Size = New System.Drawing.Size(273, 13)
        Me.lblWord.TabIndex = 20
        Me.lblWord.Text = "Percentage of Word Definitions (All words will be used):"
        '
        'cbFontSidebarDate
        '
        Me.cbFontSidebarDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFontSidebarDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSidebarDate.FormattingEnabled = True
        Me.cbFontSidebarDate.Location = New System.Drawing.Point(369, 175)
        Me.cbFontSidebarDate.Name = "cbFontSidebarDate"
        Me.cbFontSidebarDate.Size = New System.Drawing.Size(154, 21)
        Me.cbFontSidebarDate.TabIndex = 16
        '
        'nudPercentQuotes
        '
        Me.nudPercentQuotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudPercentQuotes.Location = New System.Drawing.Point(369, 203)
        Me.nudPercentQuotes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPercentQuotes.Name = "nudPercentQuotes"
        Me.nudPercentQuotes.Size = New System.Drawing.Size(197, 21)
        Me.nudPercentQuotes.TabIndex = 19
        Me.nudPercentQuotes.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudFontSidebarDateSize
        '
        Me.nudFontSidebarDateSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudFontSidebarDateSize.Location = New System.Drawing.Point(529, 175)
        Me.nudFontSidebarDateSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudFontSidebarDateSize.Name = "nudFontSidebarDateSize"
        Me.nudFontSidebarDateSize.Size = New System.Drawing.Size(37, 21)
        Me.nudFontSidebarDateSize.TabIndex = 17
        Me.nudFontSidebarDateSize.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblQuote
        '
        Me.lblQuote.AutoSize = True
        Me.lblQuote.Location = New System.Drawing.Point(6, 205)
        Me.lblQuote.Name = "lblQuote"
        Me.lblQuote.Size = New System.Drawing.Size(233, 13)
        Me.lblQuote.TabIndex = 18
        Me.lblQuote.Text = "Percentage of Quotes (All quotes will be used):"
        '
        'nudFontSidebarSize
        '
        Me.nudFontSidebarSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudFontSidebarSize.Location = New System.Drawing.Point(529, 148)
        Me.nudFontSidebarSize.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudFontSidebarSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudFontSidebarSize.Name = "nudFontSidebarSize"
        Me.nudFontSidebarSize.Size = New System.Drawing.Size(37, 21)
        Me.nudFontSidebarSize.TabIndex = 14
        Me.nudFontSidebarSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'nudFontPhotoSize
        '
        Me.nudFontPhotoSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudFontPhotoSize.Location = New System.Drawing.Point(529, 121)
        Me.nudFontPhotoSize.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudFontPhotoSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudFontPhotoSize.Name = "nudFontPhotoSize"
        Me.nudFontPhotoSize.Size = New System.Drawing.Size(37, 21)
        Me.nudFontPhotoSize.TabIndex = 11
        Me.nudFontPhotoSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblFontSidebar
        '
        Me.lblFontSidebar.AutoSize = True
        Me.lblFontSidebar.Location = New System.Drawing.Point(6, 151)
        Me.lblFontSidebar.Name = "lblFontSidebar"
        Me.lblFontSidebar.Size = New System.Drawing.Size(263, 13)
        Me.lblFontSidebar.TabIndex = 12
        Me.lblFontSidebar.Text = "Font to use for Sidebar text (default is Segoe UI / 9):"
        '
        'lblFontCaption
        '
        Me.lblFontCaption.AutoSize = True
        Me.lblFontCaption.Location = New System.Drawing.Point(6, 124)
        Me.lblFontCaption.Name = "lblFontCaption"
        Me.lblFontCaption.Size = New System.Drawing.Size(321, 13)
        Me.lblFontCaption.TabIndex = 9
        Me.lblFontCaption.Text = "Font to use for photo captions (default is Bradley Hand ITC / 10):"
        '
        'cbFontSidebar
        '
        Me.cbFontSidebar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFontSidebar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSidebar.FormattingEnabled = True
        Me.cbFontSidebar.Location = New System.Drawing.Point(369, 147)
        Me.cbFontSidebar.Name = "cbFontSidebar"
        Me.cbFontSidebar.Size = New System.Drawing.Size(154, 21)
        Me.cbFontSidebar.TabIndex = 13
        '
        'cbFontPhoto
        '
        Me.cbFontPhoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFontPhoto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontPhoto.FormattingEnabled = True
        Me.cbFontPhoto.Location = New System.Drawing.Point(369, 121)
        Me.cbFontPhoto.Name = "cbFontPhoto"
        Me.cbFontPhoto.Size = New System.Drawing.Size(154, 21)
        Me.cbFontPhoto.TabIndex = 10
        '
        'lblCaptionDateFormat
        '
        Me.lblCaptionDateFormat.AutoSize = True
        Me.lblCaptionDateFormat.Location = New System.Drawing.Point(6, 96)
        Me.lblCaptionDateFormat.Name = "lblCaptionDateFormat"
        Me.lblCaptionDateFormat.Size = New System.Drawing.Size(279, 13)
        Me.lblCaptionDateFormat.TabIndex = 7
        Me.lblCaptionDateFormat.Text = "Photo caption date/time format (default is d MMM yyyy):"
        '
        'txtDateTimeFormat
        '
        Me.txtDateTimeFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTimeFormat.Location = New System.Drawing.Point(369, 93)
        Me.txtDateTimeFormat.Name = "txtDateTimeFormat"
        Me.txtDateTimeFormat.Size = New System.Drawing.Size(197, 21)
        Me.txtDateTimeFormat.TabIndex = 8
        '
        'lblInfoSeconds
        '
        Me.lblInfoSeconds.AutoSize = True
        Me.lblInfoSeconds.Location = New System.Drawing.Point(6, 40)
        Me.lblInfoSeconds.Name = "lblInfoSeconds"
        Me.lblInfoSeconds.Size = New System.Drawing.Size(295, 13)
        Me.lblInfoSeconds.TabIndex = 3
        Me.lblInfoSeconds.Text = "Change the info text on the right every how many seconds:"
        '
        'nudInfoInterval
        '
        Me.nudInfoInterval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudInfoInterval.Location = New System.Drawing.Point(369, 38)
        Me.nudInfoInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudInfoInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInfoInterval.Name = "nudInfoInterval"
        Me.nudInfoInterval.Size = New System.Drawing.Size(197, 21)
        Me.nudInfoInterval.TabIndex = 4
        Me.nudInfoInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(6, 67)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(268, 13)
        Me.lblOpacity.TabIndex = 5
        Me.lblOpacity.Text = "Opacity of the Sidebar (date/time...) (higher=darker):"
        '
        'nudOpacity
        '
        Me.nudOpacity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudOpacity.Location = New System.Drawing.Point(369, 65)
        Me.nudOpacity.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudOpacity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOpacity.Name = "nudOpacity"
        Me.nudOpacity.Size = New System.Drawing.Size(197, 21)
        Me.nudOpacity.TabIndex = 6
        Me.nudOpacity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudInterval
        '
        Me.nudInterval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudInterval.Location = New System.Drawing.Point(369, 11)
        Me.nudInterval.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInterval.Name = "nudInterval"
        Me.nudInterval.Size = New System.Drawing.Size(197, 21)
        Me.nudInterval.TabIndex = 2
        Me.nudInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPhotoSeconds
        '
        Me.lblPhotoSeconds.AutoSize = True
        Me.lblPhotoSeconds.Location = New System.Drawing.Point(6, 13)
        Me.lblPhotoSeconds.Name = "lblPhotoSeconds"
        Me.lblPhotoSeconds.Size = New System.Drawing.Size(230, 13)
        Me.lblPhotoSeconds.TabIndex = 1
        Me.lblPhotoSeconds.Text = "Put a new photo on every how many seconds:"
        '
        'tpNotes
        '
        Me.tpNotes.Controls.Add(Me.txtHelp)
        Me.tpNotes.Location = New System.Drawing.Point(4, 22)
        Me.tpNotes.Name = "tpNotes"
        Me.tpNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNotes.Size = New System.Drawing.Size(572, 421)
        Me.tpNotes.TabIndex = 4
        Me.tpNotes.Text = "Notes / Help"
        Me.tpNotes.UseVisualStyleBackColor = True
        '
        'txtHelp
        '
        Me.txtHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHelp.Location = New System.Drawing.Point(3, 3)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHelp.Size = New System.Drawing.Size(566, 415)
        Me.txtHelp.TabIndex = 2
        '
        'tpAbout
        '
        Me.tpAbout.BackgroundImage = My.Resources.Resources.AboutImage
        Me.tpAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpAbout.Controls.Add(Me.chbAllBlacks)
        Me.tpAbout.Controls.Add(Me.lblVersion)
        Me.tpAbout.Location = New System.Drawing.Point(4, 22)
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAbout.Size = New System.Drawing.Size(572, 421)
        Me.tpAbout.TabIndex = 3
        Me.tpAbout.Text = "About"
        Me.tpAbout.UseVisualStyleBackColor = True
        '
        'chbAllBlacks
        '
        Me.chbAllBlacks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbAllBlacks.AutoSize = True
        Me.chbAllBlacks.ForeColor = System.Drawing.Color.White
        Me.chbAllBlacks.Location = New System.Drawing.Point(16, 362)
        Me.chbAllBlacks.Name = "chbAllBlacks"
        Me.chbAllBlacks.Size = New System.Drawing.Size(98, 17)
        Me.chbAllBlacks.TabIndex = 11
        Me.chbAllBlacks.Text = "All Blacks Mode"
        Me.chbAllBlacks.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(317, 366)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(230, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "version 2.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(7, 457)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 40
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'ConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(587, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConfigForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.tabMain.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.gbOtherOptions.ResumeLayout(False)
        Me.gbOtherOptions.PerformLayout()
        Me.tpCustom.ResumeLayout(False)
        Me.tpCustom.PerformLayout()
        Me.tpAdvanced.ResumeLayout(False)
        Me.tpAdvanced.PerformLayout()
        CType(Me.nudPercentWords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPercentQuotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontSidebarDateSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontSidebarSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontPhotoSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInfoInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNotes.ResumeLayout(False)
        Me.tpNotes.PerformLayout()
        Me.tpAbout.ResumeLayout(False)
        Me.tpAbout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private lblDirectories As System.Windows.Forms.Label
    Private txtDirectories As System.Windows.Forms.TextBox
    Private lblInfoText As System.Windows.Forms.Label
    Private cbDisplay As System.Windows.Forms.ComboBox
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private cbCaptionFormat As System.Windows.Forms.ComboBox
    Private lblCaptionInfo As System.Windows.Forms.Label
    Private tabMain As System.Windows.Forms.TabControl
    Private tpGeneral As System.Windows.Forms.TabPage
    Private lblWhereQuotes As System.Windows.Forms.Label
    Private cbQuote As System.Windows.Forms.ComboBox
    Private tpCustom As System.Windows.Forms.TabPage
    Private txtQuotes As System.Windows.Forms.TextBox
    Private lblCustomQuotes As System.Windows.Forms.Label
    Private lblTip As System.Windows.Forms.Label
    Private lblExample As System.Windows.Forms.Label
    Private lblAdditional As System.Windows.Forms.Label
    Private cbAdditionalTypes As System.Windows.Forms.ComboBox
    Private chbUseLowercase As System.Windows.Forms.CheckBox
    Private tpAdvanced As System.Windows.Forms.TabPage
    Private lblInfoSeconds As System.Windows.Forms.Label
    Private nudInfoInterval As System.Windows.Forms.NumericUpDown
    Private lblOpacity As System.Windows.Forms.Label
    Private nudOpacity As System.Windows.Forms.NumericUpDown
    Private WithEvents nudInterval As System.Windows.Forms.NumericUpDown
    Private lblPhotoSeconds As System.Windows.Forms.Label
    Private WithEvents nudPercentWords As System.Windows.Forms.NumericUpDown
    Private lblWord As System.Windows.Forms.Label
    Private WithEvents nudPercentQuotes As System.Windows.Forms.NumericUpDown
    Private lblQuote As System.Windows.Forms.Label
    Private WithEvents lblCaptionDateFormat As System.Windows.Forms.Label
    Friend WithEvents txtDateTimeFormat As System.Windows.Forms.TextBox
    Friend WithEvents cbFontSidebar As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontPhoto As System.Windows.Forms.ComboBox
    Private WithEvents lblFontSidebar As System.Windows.Forms.Label
    Private WithEvents lblFontCaption As System.Windows.Forms.Label
    Friend WithEvents cbFontSidebarDate As System.Windows.Forms.ComboBox
    Private WithEvents nudFontSidebarDateSize As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFontSidebarSize As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFontPhotoSize As System.Windows.Forms.NumericUpDown
    Private WithEvents lblFontSidebarDate As System.Windows.Forms.Label
    Friend WithEvents tpAbout As System.Windows.Forms.TabPage
    Private WithEvents chbBoldCaption As System.Windows.Forms.CheckBox
    Private WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents tpNotes As System.Windows.Forms.TabPage
    Private WithEvents txtHelp As System.Windows.Forms.TextBox
    Private WithEvents lblVersion As System.Windows.Forms.Label
    Private WithEvents chbShowClock As System.Windows.Forms.CheckBox
    Private WithEvents lblPhotoCaptionColor As System.Windows.Forms.Label
    Private WithEvents lblSidebarInfoColor As System.Windows.Forms.Label
    Private WithEvents lblSidebarDateColor As System.Windows.Forms.Label
    Private WithEvents lblSidebarColor As System.Windows.Forms.Label
    Friend WithEvents cbPhotoCaptionColor As System.Windows.Forms.ComboBox
    Friend WithEvents cbSidebarInfoColor As System.Windows.Forms.ComboBox
    Friend WithEvents cbSidebarDateColor As System.Windows.Forms.ComboBox
    Friend WithEvents cbSidebarColor As System.Windows.Forms.ComboBox
    Friend WithEvents cbPhotoBackColor As System.Windows.Forms.ComboBox
    Private WithEvents lblPhotoCollageBackColor As System.Windows.Forms.Label
    Private WithEvents lblSidebarPosition As System.Windows.Forms.Label
    Friend WithEvents cbSidebarPosition As System.Windows.Forms.ComboBox
    Private WithEvents chbDimScreen As System.Windows.Forms.CheckBox
    Friend WithEvents gbOtherOptions As System.Windows.Forms.GroupBox
    Private WithEvents chbAllBlacks As System.Windows.Forms.CheckBox
End Class
End Namespace
