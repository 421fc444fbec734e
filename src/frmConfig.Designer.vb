<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkbTopMost = New System.Windows.Forms.CheckBox()
        Me.lablOpacity = New System.Windows.Forms.Label()
        Me.trkbOpacity = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lsbxChannels = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbobLanguage = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbobArea = New System.Windows.Forms.ComboBox()
        Me.chkbTurnOn = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.butnAdd = New System.Windows.Forms.Button()
        Me.butnSet = New System.Windows.Forms.Button()
        Me.butnRemove = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nmudPlayTime = New System.Windows.Forms.NumericUpDown()
        Me.chkbPlayTime = New System.Windows.Forms.CheckBox()
        Me.chkbRandom = New System.Windows.Forms.CheckBox()
        Me.cbobFeedCategory = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbobFeedType = New System.Windows.Forms.ComboBox()
        Me.cbobFeedTarget = New System.Windows.Forms.ComboBox()
        Me.txtbChOption = New System.Windows.Forms.TextBox()
        Me.lablChOption = New System.Windows.Forms.Label()
        Me.rdbtFeed = New System.Windows.Forms.RadioButton()
        Me.rdbtList = New System.Windows.Forms.RadioButton()
        Me.rdbtChannel = New System.Windows.Forms.RadioButton()
        Me.rdbtSearch = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.butnBrowse = New System.Windows.Forms.Button()
        Me.picbIcon = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtbName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nmudNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lsvwChannels = New System.Windows.Forms.ListView()
        Me.butnOK = New System.Windows.Forms.Button()
        Me.butnCancel = New System.Windows.Forms.Button()
        Me.butnApply = New System.Windows.Forms.Button()
        Me.ttipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.opfdIcon = New System.Windows.Forms.OpenFileDialog()
        Me.hlpvMain = New System.Windows.Forms.HelpProvider()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.trkbOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nmudPlayTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmudNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 387)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkbTopMost)
        Me.TabPage1.Controls.Add(Me.lablOpacity)
        Me.TabPage1.Controls.Add(Me.trkbOpacity)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.lsbxChannels)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.chkbTurnOn)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(603, 361)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "一般設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkbTopMost
        '
        Me.chkbTopMost.AutoSize = True
        Me.chkbTopMost.Location = New System.Drawing.Point(41, 308)
        Me.chkbTopMost.Name = "chkbTopMost"
        Me.chkbTopMost.Size = New System.Drawing.Size(133, 16)
        Me.chkbTopMost.TabIndex = 6
        Me.chkbTopMost.Text = "常に最前面に表示する"
        Me.ttipMain.SetToolTip(Me.chkbTopMost, "YouTVのメイン画面を常に最前面に表示するかどうかを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この設定をONにすると、アクティブ" & _
                "でないときも最前面に表示され続けます。")
        Me.chkbTopMost.UseVisualStyleBackColor = True
        '
        'lablOpacity
        '
        Me.lablOpacity.Location = New System.Drawing.Point(515, 237)
        Me.lablOpacity.Name = "lablOpacity"
        Me.lablOpacity.Size = New System.Drawing.Size(31, 17)
        Me.lablOpacity.TabIndex = 6
        Me.lablOpacity.Text = "100%"
        Me.lablOpacity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trkbOpacity
        '
        Me.trkbOpacity.Location = New System.Drawing.Point(89, 237)
        Me.trkbOpacity.Maximum = 100
        Me.trkbOpacity.Minimum = 20
        Me.trkbOpacity.Name = "trkbOpacity"
        Me.trkbOpacity.Size = New System.Drawing.Size(420, 45)
        Me.trkbOpacity.TabIndex = 5
        Me.trkbOpacity.TickFrequency = 10
        Me.ttipMain.SetToolTip(Me.trkbOpacity, "YouTVのメイン画面の不透明度を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20％～100％の範囲で指定が可能で、値が" & _
                "大きいほど不透明に、小さいほど透明になります。")
        Me.trkbOpacity.Value = 100
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ウィンドウの不透明度："
        '
        'lsbxChannels
        '
        Me.lsbxChannels.Enabled = False
        Me.lsbxChannels.FormattingEnabled = True
        Me.lsbxChannels.ItemHeight = 12
        Me.lsbxChannels.Location = New System.Drawing.Point(171, 49)
        Me.lsbxChannels.Name = "lsbxChannels"
        Me.lsbxChannels.Size = New System.Drawing.Size(273, 52)
        Me.lsbxChannels.TabIndex = 2
        Me.ttipMain.SetToolTip(Me.lsbxChannels, "YouTVの起動時に自動的に電源ONされるとき、最初に表示されるチャンネルを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チャンネルの情報に" & _
                "ついては「チャンネル設定」タブで編集してください。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "初期表示チャンネル："
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.7533!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.2467!))
        Me.TableLayoutPanel1.Controls.Add(Me.cbobLanguage, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbobArea, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(41, 130)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(227, 56)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'cbobLanguage
        '
        Me.cbobLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobLanguage.FormattingEnabled = True
        Me.cbobLanguage.Items.AddRange(New Object() {"Abkhazian", "Afar", "Afrikaans", "Akan", "Albanian", "Amharic", "Arabic", "Aragonese", "Armenian", "Assamese", "Avaric", "Avestan", "Aymara", "Azerbaijani", "Bambara", "Bashkir", "Basque", "Belarusian", "Bengali", "Bihari languages", "Bislama", "Bosnian", "Breton", "Bulgarian", "Burmese", "Catalan", "Central Khmer", "Chamorro", "Chechen", "Chinese", "Church Slavic", "Chuvash", "Cornish", "Corsican", "Cree", "Croatian", "Czech", "Danish", "Dhivehi", "Dutch", "Dzongkha", "English", "Esperanto", "Estonian", "Ewe", "Faroese", "Fijian", "Finnish", "French", "Fulah", "Galician", "Ganda", "Georgian", "German", "Guarani", "Gujarati", "Haitian", "Hausa", "Hebrew", "Herero", "Hindi", "Hiri Motu", "Hungarian", "Icelandic", "Ido", "Igbo", "Indonesian", "Interlingua (International Auxiliary Language Associat" & _
                    "ion)", "Interlingue", "Inuktitut", "Inupiaq", "Irish", "Italian", "Japanese", "Javanese", "Kalaallisut", "Kannada", "Kanuri", "Kashmiri", "Kazakh", "Kikuyu", "Kinyarwanda", "Kirghiz", "Komi", "Kongo", "Korean", "Kuanyama", "Kurdish", "Lao", "Latin", "Latvian", "Limburgan", "Lingala", "Lithuanian", "Luba-Katanga", "Luxembourgish", "Macedonian", "Malagasy", "Malay (macrolanguage)", "Malayalam", "Maltese", "Manx", "Maori", "Marathi", "Marshallese", "Modern Greek (1453-)", "Mongolian", "Nauru", "Navajo", "Ndonga", "Nepali", "North Ndebele", "Northern Sami", "Norwegian", "Norwegian Bokmal", "Norwegian Nynorsk", "Nyanja", "Occitan (post 1500)", "Ojibwa", "Oriya", "Oromo", "Ossetian", "Pali", "Panjabi", "Persian", "Polish", "Portuguese", "Pushto", "Quechua", "Romanian", "Romansh", "Rundi", "Russian", "Samoan", "Sango", "Sanskrit", "Sardinian", "Scottish Gaelic", "Serbian", "Serbo-Croatian", "Shona", "Sichuan Yi", "Sindhi", "Sinhala", "Slovak", "Slovenian", "Somali", "South " & _
                    "Ndebele", "Southern Sotho", "Spanish", "Sundanese", "Swahili (macrolanguage)", "Swati", "Swedish", "Tagalog", "Tahitian", "Tajik", "Tamil", "Tatar", "Telugu", "Thai", "Tibetan", "Tigrinya", "Tonga (Tonga Islands)", "Tsonga", "Tswana", "Turkish", "Turkmen", "Twi", "Uighur", "Ukrainian", "Urdu", "Uzbek", "Venda", "Vietnamese", "Volapuk", "Walloon", "Welsh", "Western Frisian", "Wolof", "Xhosa", "Yiddish", "Yoruba", "Zhuang", "Zulu"})
        Me.cbobLanguage.Location = New System.Drawing.Point(65, 31)
        Me.cbobLanguage.Name = "cbobLanguage"
        Me.cbobLanguage.Size = New System.Drawing.Size(139, 20)
        Me.cbobLanguage.TabIndex = 4
        Me.ttipMain.SetToolTip(Me.cbobLanguage, "YouTubeサーバに情報や動画をリクエストする際に使用する言語コードです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "カテゴリの一覧などが影響を受けます。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 28)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "言語："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "地域："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbobArea
        '
        Me.cbobArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobArea.FormattingEnabled = True
        Me.cbobArea.Items.AddRange(New Object() {"オーストラリア", "ブラジル", "カナダ", "チェコ共和国", "フランス", "ドイツ", "英国", "オランダ", "香港", "インド", "アイルランド", "イスラエル", "イタリア", "日本", "メキシコ", "ニュージーランド", "ポーランド", "ロシア", "韓国", "スペイン", "スウェーデン", "台湾", "米国"})
        Me.cbobArea.Location = New System.Drawing.Point(65, 3)
        Me.cbobArea.Name = "cbobArea"
        Me.cbobArea.Size = New System.Drawing.Size(139, 20)
        Me.cbobArea.TabIndex = 3
        Me.ttipMain.SetToolTip(Me.cbobArea, "YouTubeサーバに情報や動画をリクエストする際に使用する地域コードです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "YouTubeサーバにより検索結果などがこの指定にした" & _
                "がって最適化されます。")
        '
        'chkbTurnOn
        '
        Me.chkbTurnOn.AutoSize = True
        Me.chkbTurnOn.Location = New System.Drawing.Point(41, 25)
        Me.chkbTurnOn.Name = "chkbTurnOn"
        Me.chkbTurnOn.Size = New System.Drawing.Size(128, 16)
        Me.chkbTurnOn.TabIndex = 1
        Me.chkbTurnOn.Text = "起動時電源ONにする"
        Me.ttipMain.SetToolTip(Me.chkbTurnOn, "YouTVを起動したとき、自動的に電源ONにするかどうかを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "電源ONにする場合は初期表示チャン" & _
                "ネルの設定も必要です。")
        Me.chkbTurnOn.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.lsvwChannels)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(603, 361)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "チャンネル設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.butnAdd)
        Me.Panel2.Controls.Add(Me.butnSet)
        Me.Panel2.Controls.Add(Me.butnRemove)
        Me.Panel2.Location = New System.Drawing.Point(7, 132)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(87, 30)
        Me.Panel2.TabIndex = 2
        '
        'butnAdd
        '
        Me.butnAdd.Image = CType(resources.GetObject("butnAdd.Image"), System.Drawing.Image)
        Me.butnAdd.Location = New System.Drawing.Point(2, 2)
        Me.butnAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.butnAdd.Name = "butnAdd"
        Me.butnAdd.Size = New System.Drawing.Size(24, 24)
        Me.butnAdd.TabIndex = 8
        Me.ttipMain.SetToolTip(Me.butnAdd, "編集欄に入力した情報で新しいチャンネルを作成し一覧に追加します。")
        Me.butnAdd.UseVisualStyleBackColor = True
        '
        'butnSet
        '
        Me.butnSet.Enabled = False
        Me.butnSet.Image = CType(resources.GetObject("butnSet.Image"), System.Drawing.Image)
        Me.butnSet.Location = New System.Drawing.Point(30, 2)
        Me.butnSet.Margin = New System.Windows.Forms.Padding(2)
        Me.butnSet.Name = "butnSet"
        Me.butnSet.Size = New System.Drawing.Size(24, 24)
        Me.butnSet.TabIndex = 9
        Me.ttipMain.SetToolTip(Me.butnSet, "編集欄に入力した情報で、一覧で選択しているチャンネル情報を更新します。")
        Me.butnSet.UseVisualStyleBackColor = True
        '
        'butnRemove
        '
        Me.butnRemove.Enabled = False
        Me.butnRemove.Image = CType(resources.GetObject("butnRemove.Image"), System.Drawing.Image)
        Me.butnRemove.Location = New System.Drawing.Point(58, 2)
        Me.butnRemove.Margin = New System.Windows.Forms.Padding(2)
        Me.butnRemove.Name = "butnRemove"
        Me.butnRemove.Size = New System.Drawing.Size(24, 24)
        Me.butnRemove.TabIndex = 10
        Me.ttipMain.SetToolTip(Me.butnRemove, "一覧で選択しているチャンネル情報を一覧から削除します。")
        Me.butnRemove.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.nmudPlayTime)
        Me.Panel1.Controls.Add(Me.chkbPlayTime)
        Me.Panel1.Controls.Add(Me.chkbRandom)
        Me.Panel1.Controls.Add(Me.cbobFeedCategory)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cbobFeedType)
        Me.Panel1.Controls.Add(Me.cbobFeedTarget)
        Me.Panel1.Controls.Add(Me.txtbChOption)
        Me.Panel1.Controls.Add(Me.lablChOption)
        Me.Panel1.Controls.Add(Me.rdbtFeed)
        Me.Panel1.Controls.Add(Me.rdbtList)
        Me.Panel1.Controls.Add(Me.rdbtChannel)
        Me.Panel1.Controls.Add(Me.rdbtSearch)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.butnBrowse)
        Me.Panel1.Controls.Add(Me.picbIcon)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtbName)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nmudNumber)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(7, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(590, 188)
        Me.Panel1.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(421, 159)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "秒"
        '
        'nmudPlayTime
        '
        Me.nmudPlayTime.Enabled = False
        Me.nmudPlayTime.Location = New System.Drawing.Point(362, 157)
        Me.nmudPlayTime.Maximum = New Decimal(New Integer() {900, 0, 0, 0})
        Me.nmudPlayTime.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nmudPlayTime.Name = "nmudPlayTime"
        Me.nmudPlayTime.Size = New System.Drawing.Size(53, 19)
        Me.nmudPlayTime.TabIndex = 24
        Me.ttipMain.SetToolTip(Me.nmudPlayTime, "「各動画の再生時間を指定する」をONにしたときの再生時間を指定します。")
        Me.nmudPlayTime.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'chkbPlayTime
        '
        Me.chkbPlayTime.AutoSize = True
        Me.chkbPlayTime.Location = New System.Drawing.Point(171, 158)
        Me.chkbPlayTime.Name = "chkbPlayTime"
        Me.chkbPlayTime.Size = New System.Drawing.Size(170, 16)
        Me.chkbPlayTime.TabIndex = 23
        Me.chkbPlayTime.Text = "各動画の再生時間を指定する"
        Me.ttipMain.SetToolTip(Me.chkbPlayTime, "チェックONにすると各動画の再生終了まで待たず、指定時間経過後に自動的に次の動画を再生します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェックOF" & _
                "Fにすると各動画が再生終了してから次の動画を再生します。")
        Me.chkbPlayTime.UseVisualStyleBackColor = True
        '
        'chkbRandom
        '
        Me.chkbRandom.AutoSize = True
        Me.chkbRandom.Location = New System.Drawing.Point(7, 158)
        Me.chkbRandom.Name = "chkbRandom"
        Me.chkbRandom.Size = New System.Drawing.Size(103, 16)
        Me.chkbRandom.TabIndex = 22
        Me.chkbRandom.Text = "ランダム再生する"
        Me.ttipMain.SetToolTip(Me.chkbRandom, "取得された動画の一覧の順序に従って再生するか、再生する順序をランダムにするかを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェックをON" & _
                "にすると再生順がランダムになります。")
        Me.chkbRandom.UseVisualStyleBackColor = True
        '
        'cbobFeedCategory
        '
        Me.cbobFeedCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobFeedCategory.Enabled = False
        Me.cbobFeedCategory.FormattingEnabled = True
        Me.cbobFeedCategory.Location = New System.Drawing.Point(444, 97)
        Me.cbobFeedCategory.Name = "cbobFeedCategory"
        Me.cbobFeedCategory.Size = New System.Drawing.Size(116, 20)
        Me.cbobFeedCategory.TabIndex = 20
        Me.ttipMain.SetToolTip(Me.cbobFeedCategory, "カテゴリー別フィードを取得する場合の対象カテゴリーを選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択可能なカテゴリーは一般設定の言語の設定に" & _
                "よって変わります。")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(383, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 12)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "カテゴリー："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(109, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "フィード種別："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(109, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "フィード対象："
        '
        'cbobFeedType
        '
        Me.cbobFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobFeedType.Enabled = False
        Me.cbobFeedType.FormattingEnabled = True
        Me.cbobFeedType.Items.AddRange(New Object() {"人気", "最近の更新", "オススメ"})
        Me.cbobFeedType.Location = New System.Drawing.Point(249, 123)
        Me.cbobFeedType.Name = "cbobFeedType"
        Me.cbobFeedType.Size = New System.Drawing.Size(116, 20)
        Me.cbobFeedType.TabIndex = 21
        Me.ttipMain.SetToolTip(Me.cbobFeedType, "どのタイプのフィードを取得するかを選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "人気、新着、オススメのいずれかから選択できます" & _
                "。")
        '
        'cbobFeedTarget
        '
        Me.cbobFeedTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobFeedTarget.Enabled = False
        Me.cbobFeedTarget.FormattingEnabled = True
        Me.cbobFeedTarget.Items.AddRange(New Object() {"標準", "カテゴリー別"})
        Me.cbobFeedTarget.Location = New System.Drawing.Point(249, 97)
        Me.cbobFeedTarget.Name = "cbobFeedTarget"
        Me.cbobFeedTarget.Size = New System.Drawing.Size(116, 20)
        Me.cbobFeedTarget.TabIndex = 19
        Me.ttipMain.SetToolTip(Me.cbobFeedTarget, "取得するフィードを標準フィードとカテゴリー別フィードのどちらにするかを選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "カテゴリー" & _
                "別を選択した場合は右隣のカテゴリーも選択する必要があります。")
        '
        'txtbChOption
        '
        Me.txtbChOption.Location = New System.Drawing.Point(249, 72)
        Me.txtbChOption.MaxLength = 200
        Me.txtbChOption.Name = "txtbChOption"
        Me.txtbChOption.Size = New System.Drawing.Size(312, 19)
        Me.txtbChOption.TabIndex = 18
        '
        'lablChOption
        '
        Me.lablChOption.AutoSize = True
        Me.lablChOption.Location = New System.Drawing.Point(109, 75)
        Me.lablChOption.Name = "lablChOption"
        Me.lablChOption.Size = New System.Drawing.Size(63, 12)
        Me.lablChOption.TabIndex = 12
        Me.lablChOption.Text = "検索ワード："
        '
        'rdbtFeed
        '
        Me.rdbtFeed.AutoSize = True
        Me.rdbtFeed.Enabled = False
        Me.rdbtFeed.Location = New System.Drawing.Point(345, 42)
        Me.rdbtFeed.Name = "rdbtFeed"
        Me.rdbtFeed.Size = New System.Drawing.Size(57, 16)
        Me.rdbtFeed.TabIndex = 17
        Me.rdbtFeed.Text = "フィード"
        Me.ttipMain.SetToolTip(Me.rdbtFeed, "（サポートされなくなりました）人気の動画やオススメの動画など、YouTubeが提供するフィード情報にもとづいて動画一覧を取得するチャンネルにします。")
        Me.rdbtFeed.UseVisualStyleBackColor = True
        '
        'rdbtList
        '
        Me.rdbtList.AutoSize = True
        Me.rdbtList.Location = New System.Drawing.Point(149, 42)
        Me.rdbtList.Name = "rdbtList"
        Me.rdbtList.Size = New System.Drawing.Size(71, 16)
        Me.rdbtList.TabIndex = 15
        Me.rdbtList.Text = "再生リスト"
        Me.ttipMain.SetToolTip(Me.rdbtList, "YouTubeの特定の再生リストに含まれる動画一覧を取得するチャンネルにします。")
        Me.rdbtList.UseVisualStyleBackColor = True
        '
        'rdbtChannel
        '
        Me.rdbtChannel.AutoSize = True
        Me.rdbtChannel.Location = New System.Drawing.Point(226, 42)
        Me.rdbtChannel.Name = "rdbtChannel"
        Me.rdbtChannel.Size = New System.Drawing.Size(113, 16)
        Me.rdbtChannel.TabIndex = 16
        Me.rdbtChannel.Text = "YouTubeチャンネル"
        Me.ttipMain.SetToolTip(Me.rdbtChannel, "YouTubeの特定のチャンネル（アップロードユーザ）に含まれる動画一覧を取得するチャンネルにします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rdbtChannel.UseVisualStyleBackColor = True
        '
        'rdbtSearch
        '
        Me.rdbtSearch.AutoSize = True
        Me.rdbtSearch.Checked = True
        Me.rdbtSearch.Location = New System.Drawing.Point(96, 42)
        Me.rdbtSearch.Name = "rdbtSearch"
        Me.rdbtSearch.Size = New System.Drawing.Size(47, 16)
        Me.rdbtSearch.TabIndex = 14
        Me.rdbtSearch.TabStop = True
        Me.rdbtSearch.Text = "検索"
        Me.ttipMain.SetToolTip(Me.rdbtSearch, "キーワード検索の結果で動画一覧を取得するチャンネルにします。")
        Me.rdbtSearch.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "チャンネルタイプ："
        '
        'butnBrowse
        '
        Me.butnBrowse.Location = New System.Drawing.Point(533, 10)
        Me.butnBrowse.Name = "butnBrowse"
        Me.butnBrowse.Size = New System.Drawing.Size(28, 23)
        Me.butnBrowse.TabIndex = 13
        Me.butnBrowse.Text = "..."
        Me.ttipMain.SetToolTip(Me.butnBrowse, "ファイル選択ダイアログからチャンネルアイコンに設定する画像を選択して読み込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "YouTubeチャン" & _
                "ネルを選択してURLを入力している場合は、YouTubeチャンネルのアイコンを取得することもできます。")
        Me.butnBrowse.UseVisualStyleBackColor = True
        '
        'picbIcon
        '
        Me.picbIcon.Image = CType(resources.GetObject("picbIcon.Image"), System.Drawing.Image)
        Me.picbIcon.Location = New System.Drawing.Point(494, 10)
        Me.picbIcon.Name = "picbIcon"
        Me.picbIcon.Size = New System.Drawing.Size(32, 32)
        Me.picbIcon.TabIndex = 5
        Me.picbIcon.TabStop = False
        Me.ttipMain.SetToolTip(Me.picbIcon, "メイン画面の選択チャンネル欄に表示されるアイコンです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32×32ピクセルに自動的に縮小されます。")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(442, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "アイコン："
        '
        'txtbName
        '
        Me.txtbName.Location = New System.Drawing.Point(187, 7)
        Me.txtbName.MaxLength = 30
        Me.txtbName.Name = "txtbName"
        Me.txtbName.Size = New System.Drawing.Size(215, 19)
        Me.txtbName.TabIndex = 12
        Me.ttipMain.SetToolTip(Me.txtbName, "チャンネルの名前です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メイン画面の選択チャンネル欄に表示されます。")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(112, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "チャンネル名："
        '
        'nmudNumber
        '
        Me.nmudNumber.Location = New System.Drawing.Point(44, 8)
        Me.nmudNumber.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nmudNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmudNumber.Name = "nmudNumber"
        Me.nmudNumber.Size = New System.Drawing.Size(40, 19)
        Me.nmudNumber.TabIndex = 11
        Me.ttipMain.SetToolTip(Me.nmudNumber, "チャンネルの番号です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "他のチャンネルと重複していなければユーザが自由に設定できます。")
        Me.nmudNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "番号："
        '
        'lsvwChannels
        '
        Me.lsvwChannels.FullRowSelect = True
        Me.lsvwChannels.HideSelection = False
        Me.lsvwChannels.Location = New System.Drawing.Point(7, 7)
        Me.lsvwChannels.MultiSelect = False
        Me.lsvwChannels.Name = "lsvwChannels"
        Me.lsvwChannels.Size = New System.Drawing.Size(590, 119)
        Me.lsvwChannels.TabIndex = 7
        Me.ttipMain.SetToolTip(Me.lsvwChannels, "現在登録されているチャンネルの一覧です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このリストを編集して「OK」または「適用」を押し" & _
                "たときに設定が保存されます。")
        Me.lsvwChannels.UseCompatibleStateImageBehavior = False
        Me.lsvwChannels.View = System.Windows.Forms.View.Details
        '
        'butnOK
        '
        Me.butnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnOK.Location = New System.Drawing.Point(329, 396)
        Me.butnOK.Name = "butnOK"
        Me.butnOK.Size = New System.Drawing.Size(92, 31)
        Me.butnOK.TabIndex = 25
        Me.butnOK.Text = "&OK"
        Me.ttipMain.SetToolTip(Me.butnOK, "入力した設定を保存して設定画面を閉じます。")
        Me.butnOK.UseVisualStyleBackColor = True
        '
        'butnCancel
        '
        Me.butnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butnCancel.Location = New System.Drawing.Point(426, 396)
        Me.butnCancel.Name = "butnCancel"
        Me.butnCancel.Size = New System.Drawing.Size(92, 31)
        Me.butnCancel.TabIndex = 26
        Me.butnCancel.Text = "キャンセル(&C)"
        Me.ttipMain.SetToolTip(Me.butnCancel, "入力した設定を保存せずに破棄して設定画面を閉じます。")
        Me.butnCancel.UseVisualStyleBackColor = True
        '
        'butnApply
        '
        Me.butnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnApply.Location = New System.Drawing.Point(523, 396)
        Me.butnApply.Name = "butnApply"
        Me.butnApply.Size = New System.Drawing.Size(92, 31)
        Me.butnApply.TabIndex = 27
        Me.butnApply.Text = "適用(&A)"
        Me.ttipMain.SetToolTip(Me.butnApply, "入力した設定を保存します。設定画面は閉じません。")
        Me.butnApply.UseVisualStyleBackColor = True
        '
        'opfdIcon
        '
        Me.opfdIcon.Filter = "画像ファイル(*.bmp;*.gif;*.jpg;*.jpeg;*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"
        '
        'hlpvMain
        '
        Me.hlpvMain.HelpNamespace = "YouTV.chm"
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 433)
        Me.Controls.Add(Me.butnApply)
        Me.Controls.Add(Me.butnCancel)
        Me.Controls.Add(Me.butnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.trkbOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nmudPlayTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmudNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents butnOK As System.Windows.Forms.Button
    Friend WithEvents butnCancel As System.Windows.Forms.Button
    Friend WithEvents butnApply As System.Windows.Forms.Button
    Friend WithEvents chkbTurnOn As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbobLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents cbobArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lsbxChannels As System.Windows.Forms.ListBox
    Friend WithEvents trkbOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lablOpacity As System.Windows.Forms.Label
    Friend WithEvents lsvwChannels As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butnAdd As System.Windows.Forms.Button
    Friend WithEvents butnRemove As System.Windows.Forms.Button
    Friend WithEvents butnSet As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ttipMain As System.Windows.Forms.ToolTip
    Friend WithEvents txtbName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nmudNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents butnBrowse As System.Windows.Forms.Button
    Friend WithEvents opfdIcon As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rdbtFeed As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtList As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtChannel As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtSearch As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtbChOption As System.Windows.Forms.TextBox
    Friend WithEvents lablChOption As System.Windows.Forms.Label
    Friend WithEvents cbobFeedTarget As System.Windows.Forms.ComboBox
    Friend WithEvents cbobFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbobFeedCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkbRandom As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nmudPlayTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkbPlayTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkbTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents hlpvMain As System.Windows.Forms.HelpProvider

End Class
