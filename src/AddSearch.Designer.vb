<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AddSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddSearch))
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Button_Abort = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.TextBox_Phrase = New System.Windows.Forms.TextBox()
        Me.Label_Phrase = New System.Windows.Forms.Label()
        Me.Label_Website = New System.Windows.Forms.Label()
        Me.TextBox_Website = New System.Windows.Forms.TextBox()
        Me.Label_SearchLimit = New System.Windows.Forms.Label()
        Me.NumericUpDown_SearchLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label_SorryHint = New System.Windows.Forms.Label()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.ComboBox_Engine = New System.Windows.Forms.ComboBox()
        Me.Label_Engine = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboBox_Country = New System.Windows.Forms.ComboBox()
        Me.Label_Country = New System.Windows.Forms.Label()
        Me.PictureBox_Devider = New System.Windows.Forms.PictureBox()
        CType(Me.NumericUpDown_SearchLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Devider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Gray
        Me.Label_Title.Location = New System.Drawing.Point(15, 19)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(119, 22)
        Me.Label_Title.TabIndex = 0
        Me.Label_Title.Text = "New search"
        '
        'Button_Abort
        '
        Me.Button_Abort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Abort.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Abort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Abort.Location = New System.Drawing.Point(18, 264)
        Me.Button_Abort.Name = "Button_Abort"
        Me.Button_Abort.Size = New System.Drawing.Size(111, 29)
        Me.Button_Abort.TabIndex = 1
        Me.Button_Abort.Text = "Abort"
        Me.Button_Abort.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Save.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Save.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.Button_Save.Location = New System.Drawing.Point(136, 254)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(232, 39)
        Me.Button_Save.TabIndex = 2
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = False
        '
        'TextBox_Phrase
        '
        Me.TextBox_Phrase.AcceptsTab = True
        Me.TextBox_Phrase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox_Phrase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Phrase.Font = New System.Drawing.Font("Century Gothic", 9.0!)
        Me.TextBox_Phrase.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TextBox_Phrase.HideSelection = False
        Me.TextBox_Phrase.Location = New System.Drawing.Point(136, 64)
        Me.TextBox_Phrase.Name = "TextBox_Phrase"
        Me.TextBox_Phrase.Size = New System.Drawing.Size(232, 22)
        Me.TextBox_Phrase.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBox_Phrase, "type in one or multiple words")
        '
        'Label_Phrase
        '
        Me.Label_Phrase.AutoSize = True
        Me.Label_Phrase.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Phrase.ForeColor = System.Drawing.Color.Gray
        Me.Label_Phrase.Location = New System.Drawing.Point(15, 66)
        Me.Label_Phrase.Name = "Label_Phrase"
        Me.Label_Phrase.Size = New System.Drawing.Size(44, 16)
        Me.Label_Phrase.TabIndex = 4
        Me.Label_Phrase.Text = "Phrase"
        '
        'Label_Website
        '
        Me.Label_Website.AutoSize = True
        Me.Label_Website.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Website.ForeColor = System.Drawing.Color.Gray
        Me.Label_Website.Location = New System.Drawing.Point(15, 101)
        Me.Label_Website.Name = "Label_Website"
        Me.Label_Website.Size = New System.Drawing.Size(51, 16)
        Me.Label_Website.TabIndex = 6
        Me.Label_Website.Text = "Website"
        '
        'TextBox_Website
        '
        Me.TextBox_Website.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox_Website.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Website.Font = New System.Drawing.Font("Century Gothic", 9.0!)
        Me.TextBox_Website.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TextBox_Website.Location = New System.Drawing.Point(136, 98)
        Me.TextBox_Website.Name = "TextBox_Website"
        Me.TextBox_Website.Size = New System.Drawing.Size(232, 22)
        Me.TextBox_Website.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBox_Website, "without http://www. (example: mysite.example)")
        '
        'Label_SearchLimit
        '
        Me.Label_SearchLimit.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SearchLimit.ForeColor = System.Drawing.Color.Gray
        Me.Label_SearchLimit.Location = New System.Drawing.Point(15, 151)
        Me.Label_SearchLimit.Name = "Label_SearchLimit"
        Me.Label_SearchLimit.Size = New System.Drawing.Size(99, 23)
        Me.Label_SearchLimit.TabIndex = 8
        Me.Label_SearchLimit.Text = "Search Limit"
        '
        'NumericUpDown_SearchLimit
        '
        Me.NumericUpDown_SearchLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.NumericUpDown_SearchLimit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_SearchLimit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_SearchLimit.ForeColor = System.Drawing.SystemColors.Menu
        Me.NumericUpDown_SearchLimit.Location = New System.Drawing.Point(318, 151)
        Me.NumericUpDown_SearchLimit.MaximumSize = New System.Drawing.Size(200, 0)
        Me.NumericUpDown_SearchLimit.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_SearchLimit.MinimumSize = New System.Drawing.Size(1, 0)
        Me.NumericUpDown_SearchLimit.Name = "NumericUpDown_SearchLimit"
        Me.NumericUpDown_SearchLimit.Size = New System.Drawing.Size(50, 19)
        Me.NumericUpDown_SearchLimit.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.NumericUpDown_SearchLimit, "How many results shall be scanned (scan stops when the website is found)")
        Me.NumericUpDown_SearchLimit.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_SorryHint
        '
        Me.Label_SorryHint.AutoSize = True
        Me.Label_SorryHint.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SorryHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label_SorryHint.Location = New System.Drawing.Point(141, 236)
        Me.Label_SorryHint.Name = "Label_SorryHint"
        Me.Label_SorryHint.Size = New System.Drawing.Size(221, 16)
        Me.Label_SorryHint.TabIndex = 10
        Me.Label_SorryHint.Text = "{phrase,website,engine,TLD} not Unique"
        Me.Label_SorryHint.Visible = False
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.Button_Close.BackgroundImage = Global.My.Resources.Resources.Close
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Close.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Close.ForeColor = System.Drawing.Color.White
        Me.Button_Close.Location = New System.Drawing.Point(343, 15)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(25, 25)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'ComboBox_Engine
        '
        Me.ComboBox_Engine.AutoCompleteCustomSource.AddRange(New String() {"Googled", "Binged"})
        Me.ComboBox_Engine.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ComboBox_Engine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Engine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox_Engine.ForeColor = System.Drawing.SystemColors.Menu
        Me.ComboBox_Engine.FormattingEnabled = True
        Me.ComboBox_Engine.Items.AddRange(New Object() {"Google", "Bing"})
        Me.ComboBox_Engine.Location = New System.Drawing.Point(293, 179)
        Me.ComboBox_Engine.Name = "ComboBox_Engine"
        Me.ComboBox_Engine.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox_Engine.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ComboBox_Engine, "take your favourite engine")
        '
        'Label_Engine
        '
        Me.Label_Engine.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Engine.ForeColor = System.Drawing.Color.Gray
        Me.Label_Engine.Location = New System.Drawing.Point(15, 181)
        Me.Label_Engine.Name = "Label_Engine"
        Me.Label_Engine.Size = New System.Drawing.Size(95, 21)
        Me.Label_Engine.TabIndex = 35
        Me.Label_Engine.Text = "Engine"
        '
        'ComboBox_Country
        '
        Me.ComboBox_Country.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ComboBox_Country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Country.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox_Country.ForeColor = System.Drawing.SystemColors.Menu
        Me.ComboBox_Country.FormattingEnabled = True
        Me.ComboBox_Country.Location = New System.Drawing.Point(293, 209)
        Me.ComboBox_Country.Name = "ComboBox_Country"
        Me.ComboBox_Country.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox_Country.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ComboBox_Country, "decide which country to search in")
        '
        'Label_Country
        '
        Me.Label_Country.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Country.ForeColor = System.Drawing.Color.Gray
        Me.Label_Country.Location = New System.Drawing.Point(15, 211)
        Me.Label_Country.Name = "Label_Country"
        Me.Label_Country.Size = New System.Drawing.Size(114, 21)
        Me.Label_Country.TabIndex = 35
        Me.Label_Country.Text = "Top Level Domain"
        '
        'PictureBox_Devider
        '
        Me.PictureBox_Devider.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Devider.BackColor = System.Drawing.Color.DimGray
        Me.PictureBox_Devider.Location = New System.Drawing.Point(18, 134)
        Me.PictureBox_Devider.Name = "PictureBox_Devider"
        Me.PictureBox_Devider.Size = New System.Drawing.Size(350, 1)
        Me.PictureBox_Devider.TabIndex = 38
        Me.PictureBox_Devider.TabStop = False
        '
        'AddSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(390, 311)
        Me.Controls.Add(Me.PictureBox_Devider)
        Me.Controls.Add(Me.ComboBox_Country)
        Me.Controls.Add(Me.Label_Country)
        Me.Controls.Add(Me.Label_Engine)
        Me.Controls.Add(Me.ComboBox_Engine)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label_SorryHint)
        Me.Controls.Add(Me.NumericUpDown_SearchLimit)
        Me.Controls.Add(Me.Label_SearchLimit)
        Me.Controls.Add(Me.Label_Website)
        Me.Controls.Add(Me.TextBox_Website)
        Me.Controls.Add(Me.Label_Phrase)
        Me.Controls.Add(Me.TextBox_Phrase)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Abort)
        Me.Controls.Add(Me.Label_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Search"
        CType(Me.NumericUpDown_SearchLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Devider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Title As Label
    Friend WithEvents Button_Abort As Button
    Friend WithEvents Button_Save As Button
    Friend WithEvents TextBox_Phrase As TextBox
    Friend WithEvents Label_Phrase As Label
    Friend WithEvents Label_Website As Label
    Friend WithEvents TextBox_Website As TextBox
    Friend WithEvents Label_SearchLimit As Label
    Friend WithEvents NumericUpDown_SearchLimit As NumericUpDown
    Friend WithEvents Label_SorryHint As Label
    Friend WithEvents Button_Close As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ComboBox_Engine As ComboBox
    Friend WithEvents Label_Engine As Label
    Friend WithEvents Label_Country As Label
    Friend WithEvents ComboBox_Country As ComboBox
    Friend WithEvents PictureBox_Devider As PictureBox
End Class
