<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RankingChecker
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
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.ListView_Main = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Phrase = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_ID = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Website = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Engine = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_TLD = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Limit = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Best = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Latest = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Change = New System.Windows.Forms.ColumnHeader()
        Me.ListView_Checking = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Place = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_CheckingWebsite = New System.Windows.Forms.ColumnHeader()
        Me.ListView_Hits = New System.Windows.Forms.ListView()
        Me.Button_Add = New System.Windows.Forms.Button()
        Me.Button_Check = New System.Windows.Forms.Button()
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.ColumnHeader_Hit = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader_Time = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info.ForeColor = System.Drawing.Color.Gray
        Me.Label_Info.Location = New System.Drawing.Point(15, 520)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(0, 16)
        Me.Label_Info.TabIndex = 0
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
        Me.Button_Close.Location = New System.Drawing.Point(857, 15)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(25, 25)
        Me.Button_Close.TabIndex = 1
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'ListView_Main
        '
        Me.ListView_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ListView_Main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Main.CheckBoxes = True
        Me.ListView_Main.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Phrase, Me.ColumnHeader_ID, Me.ColumnHeader_Website, Me.ColumnHeader_Engine, Me.ColumnHeader_TLD, Me.ColumnHeader_Limit, Me.ColumnHeader_Best, Me.ColumnHeader_Latest, Me.ColumnHeader_Change})
        Me.ListView_Main.Font = New System.Drawing.Font("Century Gothic", 9.0!)
        Me.ListView_Main.ForeColor = System.Drawing.SystemColors.Menu
        Me.ListView_Main.FullRowSelect = True
        Me.ListView_Main.HideSelection = False
        Me.ListView_Main.Location = New System.Drawing.Point(18, 55)
        Me.ListView_Main.MultiSelect = False
        Me.ListView_Main.Name = "ListView_Main"
        Me.ListView_Main.Size = New System.Drawing.Size(864, 260)
        Me.ListView_Main.TabIndex = 2
        Me.ListView_Main.UseCompatibleStateImageBehavior = False
        Me.ListView_Main.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Phrase
        '
        Me.ColumnHeader_Phrase.Text = "Phrase"
        Me.ColumnHeader_Phrase.Width = 220
        '
        'ColumnHeader_ID
        '
        Me.ColumnHeader_ID.Text = "ID"
        Me.ColumnHeader_ID.Width = 40
        '
        'ColumnHeader_Website
        '
        Me.ColumnHeader_Website.Text = "Website"
        Me.ColumnHeader_Website.Width = 200
        '
        'ColumnHeader_Engine
        '
        Me.ColumnHeader_Engine.Text = "Engine"
        Me.ColumnHeader_Engine.Width = 70
        '
        'ColumnHeader_TLD
        '
        Me.ColumnHeader_TLD.Text = "TLD"
        Me.ColumnHeader_TLD.Width = 50
        '
        'ColumnHeader_Limit
        '
        Me.ColumnHeader_Limit.Text = "Limit"
        Me.ColumnHeader_Limit.Width = 60
        '
        'ColumnHeader_Best
        '
        Me.ColumnHeader_Best.Text = "Best"
        Me.ColumnHeader_Best.Width = 70
        '
        'ColumnHeader_Latest
        '
        Me.ColumnHeader_Latest.Text = "Latest"
        Me.ColumnHeader_Latest.Width = 70
        '
        'ColumnHeader_Change
        '
        Me.ColumnHeader_Change.Text = "Change"
        Me.ColumnHeader_Change.Width = 70
        '
        'ListView_Checking
        '
        Me.ListView_Checking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Checking.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ListView_Checking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Checking.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Place, Me.ColumnHeader_CheckingWebsite})
        Me.ListView_Checking.Font = New System.Drawing.Font("Century Gothic", 9.0!)
        Me.ListView_Checking.ForeColor = System.Drawing.SystemColors.Menu
        Me.ListView_Checking.Location = New System.Drawing.Point(18, 330)
        Me.ListView_Checking.Name = "ListView_Checking"
        Me.ListView_Checking.Size = New System.Drawing.Size(520, 170)
        Me.ListView_Checking.TabIndex = 3
        Me.ListView_Checking.UseCompatibleStateImageBehavior = False
        Me.ListView_Checking.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Place
        '
        Me.ColumnHeader_Place.Text = "Place"
        Me.ColumnHeader_Place.Width = 60
        '
        'ColumnHeader_CheckingWebsite
        '
        Me.ColumnHeader_CheckingWebsite.Text = "Website"
        Me.ColumnHeader_CheckingWebsite.Width = 430
        '
        'ListView_Hits
        '
        Me.ListView_Hits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Hits.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ListView_Hits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Hits.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Hit, Me.ColumnHeader_Time})
        Me.ListView_Hits.Font = New System.Drawing.Font("Century Gothic", 9.0!)
        Me.ListView_Hits.ForeColor = System.Drawing.SystemColors.Menu
        Me.ListView_Hits.Location = New System.Drawing.Point(552, 330)
        Me.ListView_Hits.Name = "ListView_Hits"
        Me.ListView_Hits.Size = New System.Drawing.Size(330, 170)
        Me.ListView_Hits.TabIndex = 4
        Me.ListView_Hits.UseCompatibleStateImageBehavior = False
        Me.ListView_Hits.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Hit
        '
        Me.ColumnHeader_Hit.Text = "Hit"
        Me.ColumnHeader_Hit.Width = 60
        '
        'ColumnHeader_Time
        '
        Me.ColumnHeader_Time.Text = "Time"
        Me.ColumnHeader_Time.Width = 240
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Add.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Add.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Add.Location = New System.Drawing.Point(535, 515)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(111, 29)
        Me.Button_Add.TabIndex = 5
        Me.Button_Add.Text = "Add"
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Button_Check
        '
        Me.Button_Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Check.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Check.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Check.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Check.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.Button_Check.Location = New System.Drawing.Point(771, 515)
        Me.Button_Check.Name = "Button_Check"
        Me.Button_Check.Size = New System.Drawing.Size(111, 29)
        Me.Button_Check.TabIndex = 6
        Me.Button_Check.Text = "Check"
        Me.Button_Check.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Delete.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Delete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Delete.Location = New System.Drawing.Point(653, 515)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(111, 29)
        Me.Button_Delete.TabIndex = 7
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'RankingChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Check)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.ListView_Hits)
        Me.Controls.Add(Me.ListView_Checking)
        Me.Controls.Add(Me.ListView_Main)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "RankingChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ranking Checker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Info As Label
    Friend WithEvents Button_Close As Button
    Friend WithEvents ListView_Main As ListView
    Friend WithEvents ColumnHeader_Phrase As ColumnHeader
    Friend WithEvents ColumnHeader_ID As ColumnHeader
    Friend WithEvents ColumnHeader_Website As ColumnHeader
    Friend WithEvents ColumnHeader_Engine As ColumnHeader
    Friend WithEvents ColumnHeader_TLD As ColumnHeader
    Friend WithEvents ColumnHeader_Limit As ColumnHeader
    Friend WithEvents ColumnHeader_Best As ColumnHeader
    Friend WithEvents ColumnHeader_Latest As ColumnHeader
    Friend WithEvents ColumnHeader_Change As ColumnHeader
    Friend WithEvents ListView_Checking As ListView
    Friend WithEvents ColumnHeader_Place As ColumnHeader
    Friend WithEvents ColumnHeader_CheckingWebsite As ColumnHeader
    Friend WithEvents ListView_Hits As ListView
    Friend WithEvents ColumnHeader_Hit As ColumnHeader
    Friend WithEvents ColumnHeader_Time As ColumnHeader
    Friend WithEvents Button_Add As Button
    Friend WithEvents Button_Check As Button
    Friend WithEvents Button_Delete As Button
End Class
