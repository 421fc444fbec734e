' Provides the settings dialog for the general options and for the channel list. Init loads the
' options from My.Settings and edits a cloned copy of frmMain.Channels held in CfChannels. The
' Add, Set and Remove buttons validate the edit area with CheckInputData, write it into CfChannels
' with SetData, and then call ShowChannelList to rebuild both list controls. Row indices in both
' lists match CfChannels indices, and DispData, SetData and DefaultChannel depend on that. OK and
' Apply run CheckGeneralSettings first. The read-only properties then expose the chosen values
' from the controls.
Imports YouTV.frmMain

''' <summary>設定画面クラス</summary>
''' <remarks></remarks>
Public Class frmConfig
    '地域コードのリスト
    Private AreaCodeList() As String = {"AU", "BR", "CA", "CZ", "FR", "DE", "GB", "NL", "HK", "IN", "IE", "IL", _
                                        "IT", "JP", "MX", "NZ", "PL", "RU", "KR", "ES", "SE", "TW", "US"}
    '言語コードのリスト
    Private LangCodeList() As String = {"ab", "aa", "af", "ak", "sq", "am", "ar", "an", "hy", "as", "av", "ae", "ay", "az", _
                                        "bm", "ba", "eu", "be", "bn", "bh", "bi", "bs", "br", "bg", "my", "ca", "km", "ch", _
                                        "ce", "zh", "cu", "cv", "kw", "co", "cr", "hr", "cs", "da", "dv", "nl", "dz", "en", _
                                        "eo", "et", "ee", "fo", "fj", "fi", "fr", "ff", "gl", "lg", "ka", "de", "gn", "gu", _
                                        "ht", "ha", "he", "hz", "hi", "ho", "hu", "is", "io", "ig", "id", "ia", "ie", "iu", _
                                        "ik", "ga", "it", "ja", "jv", "kl", "kn", "kr", "ks", "kk", "ki", "rw", "ky", "kv", _
                                        "kg", "ko", "kj", "ku", "lo", "la", "lv", "li", "ln", "lt", "lu", "lb", "mk", "mg", _
                                        "ms", "ml", "mt", "gv", "mi", "mr", "mh", "el", "mn", "na", "nv", "ng", "ne", "nd", _
                                        "se", "no", "nb", "nn", "ny", "oc", "oj", "or", "om", "os", "pi", "pa", "fa", "pl", _
                                        "pt", "ps", "qu", "ro", "rm", "rn", "ru", "sm", "sg", "sa", "sc", "gd", "sr", "sh", _
                                        "sn", "ii", "sd", "si", "sk", "sl", "so", "nr", "st", "es", "su", "sw", "ss", "sv", _
                                        "tl", "ty", "tg", "ta", "tt", "te", "th", "bo", "ti", "to", "ts", "tn", "tr", "tk", _
                                        "tw", "ug", "uk", "ur", "uz", "ve", "vi", "vo", "wa", "cy", "fy", "wo", "xh", "yi", _
                                        "yo", "za", "zu"}
    ''' <summary>起動時電源ONスイッチ状態</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property TurnOn() As Boolean
        Get
            Return chkbTurnOn.Checked
        End Get
    End Property
    ''' <summary>初期表示チャンネル番号</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property DefaultChannel() As Integer
        Get
            If CfChannels IsNot Nothing Then
                ' ShowChannelList fills lsbxChannels in CfChannels order, so the list-box index is
                ' also the array index. This needs a selected item, and CheckGeneralSettings
                ' requires one only while the power-on box is checked. The getter returns -1 only
                ' when no channel array is held.
                Return CfChannels(lsbxChannels.SelectedIndex).Number
            Else
                Return -1
            End If
        End Get
    End Property
    ''' <summary>地域コード</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property Area() As String
        Get
            ' The combo items must be in the same order as AreaCodeList because the index maps
            ' straight to a code. For example, index 13 gives "JP".
            Return AreaCodeList(cbobArea.SelectedIndex)
        End Get
    End Property
    ''' <summary>言語コード</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property Language() As String
        Get
            ' The index maps straight into LangCodeList, so the combo must list the languages in
            ' the same order. For example, index 41 gives "en".
            Return LangCodeList(cbobLanguage.SelectedIndex)
        End Get
    End Property
    ''' <summary>不透明度（%）</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property FormOpacity() As Integer
        Get
            ' Returns the slider value as a whole percentage, not the 0-1 fraction that is applied
            ' to the form's Opacity.
            Return trkbOpacity.Value
        End Get
    End Property
    ''' <summary>最前面表示フラグ</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property FormTopMost() As Boolean
        Get
            Return chkbTopMost.Checked
        End Get
    End Property
    ''' <summary>保持しているチャンネル情報</summary>
    ''' <remarks></remarks>
    Friend CfChannels() As ST_Channels
    ''' <summary>フォームロード処理</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmConfig_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        'パラメータ読み込み～設定
        Init()
    End Sub

    Private Sub chkbTurnOn_CheckedChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles chkbTurnOn.CheckedChanged
        ' The default-channel choice only matters when the power is turned on at start, so the
        ' list is usable only then. ShowChannelList applies the same rule after it rebuilds the
        ' list.
        lsbxChannels.Enabled = chkbTurnOn.Checked
    End Sub
    ''' <summary>不透明度スライダ操作時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub trkbOpacity_ValueChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles trkbOpacity.ValueChanged
        ' The label shows the raw slider value. The next step divides by 100 so the dialog
        ' previews the level live, for example 75 becomes 0.75.
        lablOpacity.Text = trkbOpacity.Value.ToString + "%"
        '透明度（0-1）に変換
        Opacity = trkbOpacity.Value / 100.0
    End Sub
    ''' <summary>チャンネル一覧選択中のチャンネルを切り替えたとき</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lsvwChannels_SelectedIndexChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles lsvwChannels.SelectedIndexChanged
        ' Only the first selected row is used. Its Index is also the position of that channel in
        ' CfChannels.
        If lsvwChannels.SelectedItems.Count > 0 Then
            'チャンネル選択中のときは編集ボタンと削除ボタンを使用可にする
            butnSet.Enabled = True
            butnRemove.Enabled = True
            '選択したチャンネルの情報を編集領域に表示
            DispData(lsvwChannels.SelectedItems(0).Index)
        Else
            '編集ボタンと削除ボタンを使用不可にする
            butnSet.Enabled = False
            butnRemove.Enabled = False
        End If
    End Sub
    ''' <summary>追加ボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnAdd_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles butnAdd.Click
        '入力チェック実行、エラーのときは処理しない
        If CheckInputData(sender) = False Then
            ' A failed check leaves CfChannels unchanged, so no empty slot is added.
            Exit Sub
        End If
        If CfChannels Is Nothing Then
            ' The first channel creates a one-element array, with UBound 0.
            ReDim CfChannels(0)
        Else
            ' Grows the array by one and keeps the existing entries. For example, UBound 2 (three
            ' channels) becomes 3, and SetData then fills slot 3.
            ReDim Preserve CfChannels(UBound(CfChannels) + 1)
        End If
        '編集領域の内容をパラメータ変数に設定
        SetData(UBound(CfChannels))
        'チャンネルリストを再構築
        ShowChannelList()
    End Sub
    ''' <summary>保存ボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnSet.Click
        ' Passing the button as sender lets the duplicate-number check skip the row being edited,
        ' so saving a channel under its own number passes.
        If CheckInputData(sender) = False Then
            Exit Sub
        End If
        If lsvwChannels.SelectedItems.Count > 0 Then
            '編集領域の内容をパラメータ変数に設定
            SetData(lsvwChannels.SelectedItems(0).Index)
            'チャンネルリストを再構築
            ShowChannelList()
        Else
            ' Reached when Set is clicked with no row selected, and nothing is changed.
            MsgBox("更新対象のチャンネルが選択されていません", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
        End If
    End Sub
    ''' <summary>削除ボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnRemove.Click
        If lsvwChannels.SelectedItems.Count > 0 Then
            ' The ListView row index is used as the array index because ShowChannelList builds the
            ' rows in CfChannels order.
            Dim DelIndex As Integer = lsvwChannels.SelectedItems(0).Index
            ' DefaultButton2 makes No the default, so pressing Enter does not delete anything.
            Dim RC As MsgBoxResult = MsgBox("このチャンネル情報を削除しますか？" & vbCrLf & vbCrLf & CfChannels(DelIndex).Number.ToString & " : " & CfChannels(DelIndex).Name, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If RC = MsgBoxResult.Yes Then
                ' Shifts the later entries down one place over the deleted one. For example, with
                ' length 4 and DelIndex 1, the 2 entries at indices 2 and 3 move to 1 and 2. The
                ' ReDim then drops the last slot, which is now a duplicate.
                Array.Copy(CfChannels, DelIndex + 1, CfChannels, DelIndex, CfChannels.Length - DelIndex - 1)
                ReDim Preserve CfChannels(UBound(CfChannels) - 1)
                'チャンネルリストを再構築
                ShowChannelList()
            End If
        Else
            MsgBox("削除対象のチャンネルが選択されていません", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
        End If
    End Sub
    ''' <summary>チャンネルアイコンの参照ボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnBrowse.Click
        Dim ImgBmpOrg As Bitmap
        Dim ImgBmp As Bitmap
        If rdbtChannel.Checked = True _
            AndAlso System.Text.RegularExpressions.Regex.IsMatch(txtbChOption.Text.Trim, "^http://www\.youtube\.com/(user|channel)/.+") = True Then
            ' DefaultButton3 makes Cancel the default. Yes fetches from the server, No falls
            ' through to the file dialog, and Cancel quits.
            Dim Resp As MsgBoxResult = MsgBox("YouTubeチャンネルのアイコンをサーバから取得しますか？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3 + MsgBoxStyle.Question, "確認")
            If Resp = MsgBoxResult.Yes Then
                ' Returns Nothing when the URL does not match or when any step of the fetch fails,
                ' and in that case the current icon is kept.
                Dim ChImg As Byte() = GetChannelIcon(txtbChOption.Text.Trim)
                If ChImg Is Nothing Then
                    Exit Sub
                End If
                ' Scales the downloaded image to the same 32x32 size used for icons loaded from a
                ' file.
                picbIcon.Image = New Bitmap(BytesToBitmap(ChImg), 32, 32)
                Exit Sub
            ElseIf Resp = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Reached for every other channel type, for a URL that does not match the pattern, or when
        ' the user answers No.
        If opfdIcon.ShowDialog = Windows.Forms.DialogResult.OK Then
            '画像を取り込み元で縮小
            ImgBmpOrg = New Bitmap(opfdIcon.FileName)
            ' Makes a resized 32x32 copy that does not depend on the original bitmap, so the
            ' original can be disposed at once. Disposing it also releases the file that GDI+
            ' keeps open for a file-loaded bitmap.
            ImgBmp = New Bitmap(ImgBmpOrg, 32, 32)
            ImgBmpOrg.Dispose()
            '縮小後の画像を設定
            picbIcon.Image = ImgBmp
        End If
    End Sub
    ''' <summary>チャンネルタイプのラジオボタン変更時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtSearch.CheckedChanged, rdbtList.CheckedChanged, rdbtChannel.CheckedChanged, rdbtFeed.CheckedChanged
        ' Each channel type sets the label and tooltip of the option box. It enables either that
        ' text box or the three feed combos, matching the fields that CheckInputData validates for
        ' the type.
        If rdbtSearch.Checked = True Then
            lablChOption.Text = "検索ワード："
            txtbChOption.Enabled = True
            ttipMain.SetToolTip(txtbChOption, "検索に使用するキーワードを指定します。複数のワードをスペース（空白）で区切って指定することもできます。")
            cbobFeedTarget.Enabled = False
            cbobFeedCategory.Enabled = False
            cbobFeedType.Enabled = False
        ElseIf rdbtList.Checked = True Then
            lablChOption.Text = "再生リストURL："
            txtbChOption.Enabled = True
            ttipMain.SetToolTip(txtbChOption, "対象とするYouTubeの再生リストのURLを指定します。再生リストのページをWebブラウザで開き、そのURLをコピー＆ペーストすると簡単です。")
            cbobFeedTarget.Enabled = False
            cbobFeedCategory.Enabled = False
            cbobFeedType.Enabled = False
        ElseIf rdbtChannel.Checked = True Then
            lablChOption.Text = "YouTubeチャンネルURL："
            txtbChOption.Enabled = True
            ttipMain.SetToolTip(txtbChOption, "対象とするYouTubeチャンネルのURLを指定します。チャンネルのホームのページをWebブラウザで開き、そのURLをコピー＆ペーストすると簡単です。")
            cbobFeedTarget.Enabled = False
            cbobFeedCategory.Enabled = False
            cbobFeedType.Enabled = False
        ElseIf rdbtFeed.Checked = True Then
            ' A feed is defined only by its combos, so the option text box is turned off and its
            ' tooltip cleared.
            lablChOption.Text = "---"
            txtbChOption.Enabled = False
            ttipMain.SetToolTip(txtbChOption, "")
            cbobFeedTarget.Enabled = True
            ' Category is only meaningful for the target カテゴリー別.
            cbobFeedCategory.Enabled = cbobFeedTarget.SelectedIndex = EN_FeedTarget.FDTG_CATEGORY
            cbobFeedType.Enabled = True
        End If
    End Sub
    ''' <summary>フィード対象変更時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbobFeedTarget_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbobFeedTarget.SelectedIndexChanged
        ' Keeps the category combo enabled only for the by-category target. CheckInputData reads
        ' this Enabled state to decide whether a category is required.
        cbobFeedCategory.Enabled = cbobFeedTarget.SelectedIndex = EN_FeedTarget.FDTG_CATEGORY
    End Sub
    ''' <summary>再生時間チェックスイッチ変更時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkbPlayTime_CheckedChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles chkbPlayTime.CheckedChanged
        ' When the box is unchecked the number box is disabled, and SetData stores a play time of
        ' 0.
        nmudPlayTime.Enabled = chkbPlayTime.Checked
    End Sub
    ''' <summary>OKボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnOK.Click
        ' Setting DialogResult closes the modal dialog. On a failed check the dialog stays open,
        ' with focus on the first field in error.
        If CheckGeneralSettings() = True Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>適用ボタンクリック時</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnApply.Click
        ' Saves through the main form's routine while the dialog stays open.
        If CheckGeneralSettings() = True Then
            'frmMainの設定保存関数を呼び出し
            frmMain.SaveConfig()
        End If
    End Sub
    ''' <summary>地域コードから地域リストの添字を取得</summary>
    ''' <param name="Code">地域コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAreaID(ByVal Code As String) As Integer
        Dim i As Integer
        ' A linear scan that returns the first exact match.
        For i = 0 To UBound(AreaCodeList)
            If Code = AreaCodeList(i) Then
                ' The returned index becomes the combo's SelectedIndex, so the combo order must
                ' match AreaCodeList.
                Return i
            End If
        Next
        'ヒットしないときは-1を返す（リストボックスのSelectedIndexの初期値も-1）
        Return -1
    End Function
    ''' <summary>言語コードから言語リストの添字を取得</summary>
    ''' <param name="Code">言語コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetLangID(ByVal Code As String) As Integer
        Dim i As Integer
        ' The same scan as GetAreaID but over LangCodeList. A code that is not found gives -1, and
        ' CheckGeneralSettings later reports that as an error.
        For i = 0 To UBound(LangCodeList)
            If Code = LangCodeList(i) Then
                Return i
            End If
        Next
        'ヒットしないときは-1を返す（リストボックスのSelectedIndexの初期値も-1）
        Return -1
    End Function
    ''' <summary>初期化処理</summary>
    ''' <remarks></remarks>
    Private Sub Init()
        '起動時電源ON
        chkbTurnOn.Checked = My.Settings.TurnOn
        'チャンネル列の設定
        If frmMain.Channels IsNot Nothing Then
            ' Clone gives a separate array, so adding or removing entries here does not resize
            ' frmMain.Channels.
            CfChannels = frmMain.Channels.Clone
        Else
            CfChannels = Nothing
        End If
        ' At this point nothing is selected in lsbxChannels, so ShowChannelList picks the default
        ' channel saved in My.Settings.
        ShowChannelList()
        '地域の設定
        cbobArea.SelectedIndex = GetAreaID(My.Settings.Area)
        '言語の設定
        cbobLanguage.SelectedIndex = GetLangID(My.Settings.Language)
        '不透明度
        trkbOpacity.Value = My.Settings.Opacity
        '最前面表示フラグ
        chkbTopMost.Checked = My.Settings.TopMost
        'カテゴリー一覧を構築
        BuildCategoryList()
    End Sub
    ''' <summary>チャンネル一覧,チャンネル管理リストを更新表示</summary>
    ''' <remarks></remarks>
    Private Sub ShowChannelList()
        ' The default channel chosen in the list stays selected, else the saved one is selected.
        Dim DefNum As Integer = If(lsbxChannels.SelectedIndex < 0, My.Settings.DefaultChannel, CInt(Val(lsbxChannels.SelectedItem)))
        'チャンネル一覧をクリア
        lsbxChannels.Items.Clear()
        'チャンネル管理一覧をクリア
        Dim ChNum As Integer = 1
        Dim ChText As String
        ' ListView.Clear removes the columns as well as the items, so the three columns are added
        ' again on every rebuild.
        lsvwChannels.Clear()
        lsvwChannels.Columns.Add("番号", 80, HorizontalAlignment.Right)
        lsvwChannels.Columns.Add("名称", 300)
        lsvwChannels.Columns.Add("種別", 160)
        If CfChannels IsNot Nothing Then
            Dim SelIndex As Integer
            Dim litm As ListViewItem
            'チャンネル一覧を設定
            For Each it As ST_Channels In CfChannels
                ' The text begins with the channel number so that Val can recover it on the next
                ' rebuild. For example, "12 : News" gives 12.
                ChText = it.Number.ToString & " : " & it.Name
                ' Items.Add returns the new item's index, which is the same as the channel's index
                ' in CfChannels.
                SelIndex = lsbxChannels.Items.Add(ChText)
                'デフォルトチャンネルを初期表示項目として選択
                If DefNum = it.Number Then
                    ' If more than one entry had the same number, the last one would stay
                    ' selected. CheckInputData rejects duplicate numbers.
                    lsbxChannels.SelectedIndex = SelIndex
                End If
            Next
            ' Repeats the rule from chkbTurnOn_CheckedChanged because the list is refilled here.
            If chkbTurnOn.Checked = True Then
                lsbxChannels.Enabled = True
            Else
                lsbxChannels.Enabled = False
            End If
            'チャンネル管理一覧を設定
            For Each it As ST_Channels In CfChannels
                ' Rows are added in CfChannels order, so a row's Index is the array index used by
                ' DispData, SetData and butnRemove_Click.
                litm = lsvwChannels.Items.Add(it.Number.ToString)
                '使用済みの値を避けつつチャンネル番号の最大値を取得
                If it.Number >= ChNum Then
                    ' ChNum ends as one more than the highest number in use, not the first unused
                    ' gap. For example, numbers 1, 2 and 5 give 6.
                    ChNum = it.Number + 1
                End If
                litm.SubItems.Add(it.Name)
                ' A type value outside these four cases adds no type column, and that row shows
                ' only the number and name.
                Select Case it.Type
                    Case EN_ChannelType.CTYP_SEARCH
                        litm.SubItems.Add("検索")
                    Case EN_ChannelType.CTYP_CHANNEL
                        litm.SubItems.Add("YouTubeチャンネル")
                    Case EN_ChannelType.CTYP_LIST
                        litm.SubItems.Add("再生リスト")
                    Case EN_ChannelType.CTYP_FEED
                        litm.SubItems.Add("フィード")
                End Select
            Next
        End If
        '使用可能な最初の値をチャンネル番号欄に設定
        If ChNum > 99 Then
            ' The suggestion is capped at 99. If 99 is already used, the suggested number then
            ' fails the duplicate check when a channel is added.
            ChNum = 99
        End If
        ' Pre-fills the number for the next Add. With no channels this is 1.
        nmudNumber.Value = ChNum
    End Sub
    ''' <summary>フィードカテゴリーコンボボックスを構築</summary>
    ''' <remarks></remarks>
    Private Sub BuildCategoryList()
        Dim CKey As String
        ' Clearing the items also removes any current selection.
        cbobFeedCategory.Items.Clear()
        If frmMain.Categories IsNot Nothing Then
            For Each CKey In frmMain.Categories.Keys
                ' The combo holds the display names, which are the dictionary values, in key
                ' enumeration order. GetCategoryID maps a chosen name back to its key.
                cbobFeedCategory.Items.Add(frmMain.Categories.Item(CKey))
            Next
        End If
    End Sub
    ''' <summary>カテゴリー名からIDを取得</summary>
    ''' <param name="CText">カテゴリー名</param>
    ''' <returns>カテゴリーID</returns>
    ''' <remarks></remarks>
    Private Function GetCategoryID(ByVal CText As String) As String
        If frmMain.Categories IsNot Nothing Then
            For Each CKey As String In frmMain.Categories.Keys
                ' Returns the first key whose display name matches. If two categories share a
                ' name, the earlier key wins.
                If frmMain.Categories.Item(CKey) = CText Then
                    Return CKey
                End If
            Next
        End If
        ' Returned when no categories are loaded or no name matches. SetData would then store
        ' Nothing as the category.
        Return Nothing
    End Function
    ''' <summary>入力チェック（一覧への追加/保存）</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckInputData(ByVal sender As Object) As Boolean
        ' FndErr marks that an error was found, and EObj is the control that gets focus. All
        ' messages are collected in EList and shown together.
        Dim FndErr As Boolean = False
        Dim EList As New List(Of String)
        Dim EObj As Control = Nothing
        ' Add checks every channel for a used number. Set skips the selected channel, whose own
        ' number always matches itself.
        If CfChannels IsNot Nothing Then
            For i As Integer = 0 To UBound(CfChannels)
                If CfChannels(i).Number = nmudNumber.Value _
                    AndAlso Not (sender.Equals(butnSet) AndAlso lsvwChannels.SelectedIndices.Contains(i)) Then
                    '登録済みの番号が入力されているときはエラー
                    FndErr = True
                    ' The number check runs first, so a duplicate number always takes the focus
                    ' over any later error.
                    EObj = nmudNumber
                    ' One message is added for each matching entry.
                    EList.Add("番号「" & nmudNumber.Value.ToString & "」はすでに登録済みです")
                End If
            Next
        End If
        If txtbName.Text.Trim = "" Then
            ' Later checks set EObj only if no earlier check failed. Focus goes to the first
            ' failing field in the order number, name, option or feed fields, and every message is
            ' still listed.
            If FndErr = False Then
                FndErr = True
                EObj = txtbName
            End If
            EList.Add("チャンネル名が入力されていません")
        End If
        If rdbtSearch.Checked = True Then
            If txtbChOption.Text.Trim = "" Then
                If FndErr = False Then
                    FndErr = True
                    EObj = txtbChOption
                End If
                EList.Add("検索ワードが指定されていません")
            End If
        ElseIf rdbtList.Checked = True Then
            If txtbChOption.Text.Trim = "" Then
                If FndErr = False Then
                    FndErr = True
                    EObj = txtbChOption
                End If
                EList.Add("再生リストURLが指定されていません")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(txtbChOption.Text.Trim, "^http://www\.youtube\.com/.+[\&\?]list=.+") = False Then
                If FndErr = False Then
                    FndErr = True
                    EObj = txtbChOption
                End If
                EList.Add("指定されたURLはYouTubeの再生リストのURLではなさそうです")
            End If
        ElseIf rdbtChannel.Checked = True Then
            If txtbChOption.Text.Trim = "" Then
                If FndErr = False Then
                    FndErr = True
                    EObj = txtbChOption
                End If
                EList.Add("YouTubeチャンネルURLが指定されていません")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(txtbChOption.Text.Trim, "^http://www\.youtube\.com/(user|channel)/.+") = False Then
                If FndErr = False Then
                    FndErr = True
                    EObj = txtbChOption
                End If
                EList.Add("指定されたURLはYouTubeチャンネルのURLではなさそうです")
            End If
        ElseIf rdbtFeed.Checked = True Then
            ' -1 means nothing is selected, and SetData would otherwise cast -1 to EN_FeedTarget.
            If cbobFeedTarget.SelectedIndex < 0 Then
                If FndErr = False Then
                    FndErr = True
                    EObj = cbobFeedTarget
                End If
                EList.Add("フィード対象が選択されていません")
            End If
            ' A category is required only while the combo is enabled, that is when the feed target
            ' is カテゴリー別.
            If cbobFeedCategory.Enabled = True AndAlso cbobFeedCategory.SelectedIndex < 0 Then
                If FndErr = False Then
                    FndErr = True
                    EObj = cbobFeedCategory
                End If
                EList.Add("カテゴリーが選択されていません")
            End If
            ' SetData adds one to this index, so an empty selection must be stopped here.
            If cbobFeedType.SelectedIndex < 0 Then
                If FndErr = False Then
                    FndErr = True
                    EObj = cbobFeedType
                End If
                EList.Add("フィード種別が選択されていません")
            End If
        End If
        If FndErr = True Then
            ' Joins all collected messages one per line under a single heading.
            MsgBox("入力エラー：" & vbCrLf _
                   & String.Join(vbCrLf, EList.ToArray), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "入力エラー")
            ' EObj is not Nothing here because every branch that sets FndErr also sets EObj.
            EObj.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>編集領域の内容をパラメータ変数に設定</summary>
    ''' <param name="Index">設定対象のインデックス</param>
    ''' <remarks></remarks>
    Private Sub SetData(ByVal Index As Integer)
        ' With on an array element works on the element stored in CfChannels, so the fields are
        ' written in place. Index must already be in range, which butnAdd_Click ensures by growing
        ' the array first.
        With CfChannels(Index)
            .Number = nmudNumber.Value
            .Name = txtbName.Text.Trim
            ' The icon is stored as bytes. DispData turns it back into an image with
            ' BytesToBitmap.
            .Icon = BitmapToBytes(picbIcon.Image)

            If rdbtSearch.Checked = True Then
                ' The non-feed types reset the three feed fields so that no stale feed settings
                ' remain from an earlier type.
                .Type = EN_ChannelType.CTYP_SEARCH
                .TypeOption = txtbChOption.Text.Trim
                .FeedTarget = EN_FeedTarget.FDTG_NONE
                .FeedCategory = ""
                .FeedType = EN_FeedType.FDTYP_NONE
            ElseIf rdbtList.Checked = True Then
                .Type = EN_ChannelType.CTYP_LIST
                .TypeOption = txtbChOption.Text.Trim
                .FeedTarget = EN_FeedTarget.FDTG_NONE
                .FeedCategory = ""
                .FeedType = EN_FeedType.FDTYP_NONE
            ElseIf rdbtChannel.Checked = True Then
                .Type = EN_ChannelType.CTYP_CHANNEL
                .TypeOption = txtbChOption.Text.Trim
                .FeedTarget = EN_FeedTarget.FDTG_NONE
                .FeedCategory = ""
                .FeedType = EN_FeedType.FDTYP_NONE
            ElseIf rdbtFeed.Checked = True Then
                .Type = EN_ChannelType.CTYP_FEED
                .TypeOption = ""
                ' The combo index is cast straight to the enum, so the combo items must follow the
                ' EN_FeedTarget value order. DispData does the reverse mapping.
                .FeedTarget = CType(cbobFeedTarget.SelectedIndex, EN_FeedTarget)
                If .FeedTarget = EN_FeedTarget.FDTG_CATEGORY Then
                    ' Stores the category ID, not the name shown in the combo.
                    .FeedCategory = GetCategoryID(cbobFeedCategory.SelectedItem.ToString)
                Else
                    ' Nothing, not an empty string, marks a feed that is not by category. DispData
                    ' checks for Nothing before it looks up a name.
                    .FeedCategory = Nothing
                End If
                ' Offset by one: combo index 0 is stored as enum value 1. DispData subtracts one
                ' to restore the index.
                .FeedType = CType(cbobFeedType.SelectedIndex + 1, EN_FeedType)
            End If
            .PlayOrder = If(chkbRandom.Checked, EN_PlayOrder.PORD_RANDOM, EN_PlayOrder.PORD_DEFAULT)
            ' A play time of 0 is stored when the box is unchecked. DispData treats any value
            ' above 0 as checked.
            .PlayTime = CInt(IIf(chkbPlayTime.Checked, nmudPlayTime.Value, 0))
        End With
    End Sub
    ''' <summary>設定値を編集領域に表示</summary>
    ''' <param name="Index"></param>
    ''' <remarks></remarks>
    Private Sub DispData(ByVal Index As Integer)
        ' Reverses SetData by loading one CfChannels entry into the edit area.
        With CfChannels(Index)
            nmudNumber.Value = .Number
            txtbName.Text = .Name
            ' Turns the stored bytes back into the image shown in the picture box.
            picbIcon.Image = BytesToBitmap(.Icon)
            Select Case .Type
                Case EN_ChannelType.CTYP_SEARCH
                    ' Checking the radio button raises RadioButton_CheckedChanged, which sets the
                    ' label and the enabled states of the option box and feed combos.
                    rdbtSearch.Checked = True
                    txtbChOption.Text = .TypeOption
                    ' Clearing the feed combos stops the previous channel's feed choices from
                    ' showing for a non-feed channel.
                    cbobFeedTarget.SelectedIndex = -1
                    cbobFeedCategory.SelectedIndex = -1
                    cbobFeedType.SelectedIndex = -1
                Case EN_ChannelType.CTYP_LIST
                    rdbtList.Checked = True
                    txtbChOption.Text = .TypeOption
                    cbobFeedTarget.SelectedIndex = -1
                    cbobFeedCategory.SelectedIndex = -1
                    cbobFeedType.SelectedIndex = -1
                Case EN_ChannelType.CTYP_CHANNEL
                    rdbtChannel.Checked = True
                    txtbChOption.Text = .TypeOption
                    cbobFeedTarget.SelectedIndex = -1
                    cbobFeedCategory.SelectedIndex = -1
                    cbobFeedType.SelectedIndex = -1
                Case EN_ChannelType.CTYP_FEED
                    rdbtFeed.Checked = True
                    txtbChOption.Text = ""
                    ' The stored target is used directly as the combo index, which reverses the
                    ' cast in SetData. This raises cbobFeedTarget_SelectedIndexChanged, which
                    ' updates whether the category combo is enabled.
                    cbobFeedTarget.SelectedIndex = .FeedTarget
                    ' Reset before the search so that no category stays selected when nothing
                    ' matches.
                    cbobFeedCategory.SelectedIndex = -1
                    For i As Integer = 0 To cbobFeedCategory.Items.Count - 1
                        ' The combo holds display names, so the saved category ID is turned into
                        ' its name before matching.
                        ' A feed that is not by category stores Nothing, which no category matches.
                        If .FeedCategory IsNot Nothing AndAlso cbobFeedCategory.Items(i).ToString = frmMain.Categories(.FeedCategory) Then
                            cbobFeedCategory.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    ' Reverses the +1 from SetData. For example, a stored value of 1 selects index
                    ' 0.
                    cbobFeedType.SelectedIndex = .FeedType - 1
            End Select
            'playorder, playtime
            chkbRandom.Checked = .PlayOrder = EN_PlayOrder.PORD_RANDOM
            chkbPlayTime.Checked = .PlayTime > 0
            ' IIf evaluates both branches. When the play time is 0, the control gets its own
            ' Minimum so its value stays in range while it is disabled.
            nmudPlayTime.Value = IIf(.PlayTime = 0, nmudPlayTime.Minimum, .PlayTime)
        End With
    End Sub
    ''' <summary>一般全般の入力チェック処理</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckGeneralSettings() As Boolean
        Dim FndErr As Boolean = False
        Dim EList As New List(Of String)
        Dim EObj As Control = Nothing
        ' A default channel is required only when the power is turned on at start, because only
        ' then does the list box matter.
        If chkbTurnOn.Checked = True AndAlso lsbxChannels.SelectedIndex < 0 Then
            FndErr = True
            EObj = lsbxChannels
            EList.Add("初期表示チャンネルが選択されていません")
        End If
        ' -1 here comes from GetAreaID when the saved code is not in the list, or from the user
        ' leaving the field empty.
        If cbobArea.SelectedIndex < 0 Then
            If FndErr = False Then
                FndErr = True
                EObj = cbobArea
            End If
            EList.Add("地域が選択されていません")
        End If
        If cbobLanguage.SelectedIndex < 0 Then
            If FndErr = False Then
                FndErr = True
                EObj = cbobLanguage
            End If
            EList.Add("言語が選択されていません")
        End If
        If FndErr = True Then
            MsgBox("入力エラー：" & vbCrLf _
                   & String.Join(vbCrLf, EList.ToArray), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "入力エラー")
            ' Focus goes to the first failing control in the order default channel, area,
            ' language.
            EObj.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>YouTubeチャンネルからアイコン画像を取得</summary>
    ''' <param name="ChURL">YouTubeチャンネルURL</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetChannelIcon(ByVal ChURL As String) As Byte()
        Dim re As New System.Text.RegularExpressions.Regex("^http://www\.youtube\.com/(channel|user)/([^\?]+)\???")
        Dim ChUserType As String
        Dim ChMatch As System.Text.RegularExpressions.Match
        Dim ChImgBin As Byte()
        Dim JSM As String
        Dim JSO As ChannelResult
        Dim ChIcnURL As String

        ChMatch = re.Match(ChURL)
        If ChMatch.Success = True Then
            Try
                'フォーマットに合っているとき
                'チャンネルタイプとチャンネルIDの取得
                ChUserType = ChMatch.Groups.Item(1).ToString
                Dim ChID As String = ChMatch.Groups.Item(2).ToString
                ' Builds a channels request on the API base URL from the settings. It uses id= for
                ' a /channel/ URL and forUsername= for a /user/ URL.
                JSM = GetWebDocument(My.Settings.YouTubeApiUrl & "channels?part=snippet&" _
                                     & If(ChUserType.Equals("channel") = True, "id", "forUsername") _
                                     & "=" & ChID & "&key=YOUR_API_KEY&maxResults=50")
                ' Parses the JSON reply into ChannelResult, whose items array holds the matched
                ' channels.
                JSO = DeseriJSON(Of ChannelResult)(JSM)
                ChIcnURL = ""
                ' When there are no items the URL stays empty and is still passed to GetWebImage.
                ' Any exception in this block gives a Nothing result.
                If JSO.items.Length > 0 Then
                    ChIcnURL = GetThumbnailURL(JSO.items(0).snippet)
                End If
                ChImgBin = GetWebImage(ChIcnURL)
            Catch ex As Exception
                ' A failed download or parse returns Nothing, and butnBrowse_Click then leaves the
                ' icon unchanged.
                ChImgBin = Nothing
            End Try
        Else
            ' A URL that does not match is rejected here without any network request.
            Return Nothing
        End If
        Return ChImgBin
    End Function
    ''' <summary>サムネイルオブジェクトからサムネイルURLを取得する</summary>
    ''' <param name="Inf">サムネイルオブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetThumbnailURL(ByVal Inf As snippet) As String
        ' Tries the thumbnail sizes in a fixed order: _default first, then maxres, high, medium
        ' and standard. The first one present wins, so a small image is preferred for the 32x32
        ' icon.
        If Not IsNothing(Inf.thumbnails._default) Then
            Return Inf.thumbnails._default.url
        ElseIf Not IsNothing(Inf.thumbnails.maxres) Then
            Return Inf.thumbnails.maxres.url
        ElseIf Not IsNothing(Inf.thumbnails.high) Then
            Return Inf.thumbnails.high.url
        ElseIf Not IsNothing(Inf.thumbnails.medium) Then
            Return Inf.thumbnails.medium.url
        ElseIf Not IsNothing(Inf.thumbnails.standard) Then
            Return Inf.thumbnails.standard.url
        End If
        ' Returned when no thumbnail size is present. GetChannelIcon then passes this empty URL on
        ' to GetWebImage.
        Return String.Empty
    End Function
End Class
