' A settings dialog that copies the values in Settings.Instance into controls on four tab pages,
' lets the user edit them, and writes them back only when OK is pressed. Load fills the pages in
' turn: general, folders, auto-change and view. The folder list and the time list can be edited in
' place, through drag-and-drop, a folder browser and dlgInput, and each list rejects exact
' duplicates. OK writes every control into Settings.Instance, saves it with
' Settings.SaveToBinaryFile, then calls MainModule.SetStartup. Cancel closes without touching
' Settings.
Imports System.IO.Directory
Public Class dlgSetup
    ''' <summary>
    ''' Form Load イベント
    ''' </summary>
    ''' <remarks>各 Tabpgae に各 Control の値を表示する</remarks>
    Private Sub dlgSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The fill methods add combo items without clearing them first (except cbAutoChange), so
        ' they rely on Load running once per dialog instance. Setting each SelectedIndex here
        ' fires the SelectedIndexChanged handlers below, which set the panels and enabled states
        ' to match the saved values.
        SettpGeneral()
        SettpFolder()
        SettpChange()
        SettpView()
    End Sub

    ''' <summary>
    ''' Form Cloesd イベント
    ''' </summary>
    Private Sub dlgSetup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so a caller must create a new dlgSetup for
        ' each showing and cannot read its controls after ShowDialog returns.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' OKButton Click イベント
    ''' </summary>
    ''' <remarks>フォーム上の値を各 Settings に設定し、ファイルに保存する</remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '** フォルダが１つも登録されていない場合警告を表示する
        If lbFolder.Items.Count = 0 Then
            ' An empty folder list is allowed but must be confirmed. Choosing Cancel returns with
            ' nothing written and the dialog still open.
            If MessageBox.Show("フォルダが設定されていません。終了してよろしいですか？", "確認", _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '** 各 Settings に format 上の値を設定する
        '***全般***
        Settings.Instance.ShowMonitor = chkShowMonitor.Checked
        ' Combo choices are stored as positions, so the item order added in SettpGeneral,
        ' SettpChange and SettpView defines what each saved index means. SelectedIndex is -1 if
        ' nothing is selected.
        Settings.Instance.MonitorLocationIndex = cbMonitorLocation.SelectedIndex
        Settings.Instance.StartupFlag = chkStartupFlag.Checked
        Settings.Instance.JPGFile = chkJPGFile.Checked
        Settings.Instance.BMPFile = chkBMPFile.Checked
        Settings.Instance.GIFFile = chkGIFFile.Checked
        Settings.Instance.PNGFile = chkPNGFile.Checked
        Settings.Instance.ICOFile = chkICOFile.Checked
        Settings.Instance.DeleteWallpaper = chkDeleteWallpaper.Checked
        '***フォルダ***
        'Settings.FolderPath の配列を作成し、lbFolder に登録されているフォルダ名をすべて格納する
        Dim FolderNames As String() = New String(lbFolder.Items.Count - 1) {}
        For idx As Integer = 0 To lbFolder.Items.Count - 1
            FolderNames(idx) = CStr(lbFolder.Items(idx))
        Next
        Settings.Instance.FolderPath = FolderNames
        Settings.Instance.CheckSubFolder = chkSubFolder.Checked
        '***自動変更***
        Settings.Instance.AutoChangeIndex = cbAutoChange.SelectedIndex
        Settings.Instance.ChangeInterval = udInterval.Value
        'Settings.ChangeTime の配列を作成し、lbTime に登録されている時間がすべて格納する
        Dim ChangeTime As String() = New String(lbTime.Items.Count - 1) {}
        For idx As Integer = 0 To lbTime.Items.Count - 1
            ChangeTime(idx) = CStr(lbTime.Items(idx))
        Next
        Settings.Instance.ChangeTime = ChangeTime
        '***表示***
        Settings.Instance.ViewPatternIndex = cbViewPattern.SelectedIndex
        Settings.Instance.WidePatternIndex = cbWidePattern.SelectedIndex
        Settings.Instance.OrderIndex = cbOrder.SelectedIndex
        ' The colour is rebuilt from the combo text, which is a Color property name. SettpView
        ' strips Color.ToString output such as "Color [Red]" down to "Red", so the name
        ' round-trips between save and load.
        Settings.Instance.BackgroundColor = Color.FromName(cbBackgroundColor.Text)

        '** ファイルに書き出す
        Settings.SaveToBinaryFile()

        '** スタートアップ登録・解除を行う
        MainModule.SetStartup()

        ' Setting DialogResult lets the caller of ShowDialog tell OK apart from Cancel or the
        ' close box.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' CancelButton Click イベント
    ''' </summary>
    ''' <remarks>フォームを閉じる</remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 最前面に壁紙モニタを表示するチェックボックス CheckedChanged イベント
    ''' </summary>
    ''' <remarks>チェックボックスの値に合わせて cbMonitorLocations の Enabled を切り替える</remarks>
    Private Sub chkShowMonitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowMonitor.CheckedChanged
        '** cbMonitorLocation の切り替え
        cbMonitorLocation.Enabled = chkShowMonitor.Checked

        '** MessageBox の表示
        If cbMonitorLocation.Items.Count <> 0 And chkShowMonitor.Checked = True Then
            ' The note appears only when cbMonitorLocation already has items. During Load the
            ' checkbox is set before the items are added, so restoring a saved True shows no
            ' message box.
            MessageBox.Show("モニタには、壁紙と同サイズの画像が表示されます。" & vbCrLf & vbCrLf & _
                            "表示方法として拡大または縮小を選択している場合のみモニタに適したサイズで表示されます。", _
                             "モニタ表示")
        End If

    End Sub

    ''' <summary>
    ''' 対象ファイル Drop イベント
    ''' </summary>
    ''' <remarks>Drop された対象が Folder であれば アクションを許可する</remarks>
    Private Sub lbFolder_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbFolder.DragEnter
        ' Any file-drop data is accepted. DragDrop adds only the dropped paths that are folders.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only the presence of file-drop data is tested here, because the paths themselves are
            ' not checked until DragDrop.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' 対象ファイル DragDrop イベント
    ''' </summary>
    ''' <remarks>lbFolder に Drop された Folder を表示する</remarks>
    Private Sub lbFolder_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbFolder.DragDrop
        ' FileDrop data is an array of full paths. Items that are not existing directories, such
        ' as dropped files, are skipped silently, and each folder is checked for duplicates on its
        ' own.
        Dim s As String() = e.Data.GetData(DataFormats.FileDrop, False)
        For Each item As String In s
            If Not System.IO.Directory.Exists(item) Then Continue For
            '** 既に登録されていればエラーを表示
            If lbFolder.Items.Contains(item) Then
                MessageBox.Show(item & " は既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                lbFolder.Items.Add(item)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 追加ボタン Click イベント
    ''' </summary>
    ''' <remarks>FolderDialog を表示し、選択された Folder が登録されていればエラーを表示し、
    ''' 登録されていなければ lbFolder に表示する</remarks>
    Private Sub btnFolderAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderAdd.Click
        ' The browser is disposed on both the cancel path and the normal path.
        Dim fbd As New FolderBrowserDialog()

        fbd.Description = "フォルダを選択してください。"
        fbd.ShowNewFolderButton = True

        If fbd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            fbd.Dispose()
            Exit Sub
        End If

        '** 既に登録されていればエラーを表示
        If lbFolder.Items.Contains(fbd.SelectedPath) Then
            MessageBox.Show(fbd.SelectedPath & " は既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            lbFolder.Items.Add(fbd.SelectedPath)
        End If

        fbd.Dispose()
    End Sub

    ''' <summary>
    ''' 削除ボタン Click イベント
    ''' </summary>
    ''' <remarks>lbFolder.SelectedIndex 番目の項目を削除する</remarks>
    Private Sub btnFolderDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderDelete.Click
        ' SelectedIndex is -1 when no row is selected, and RemoveAt would throw on that value.
        If lbFolder.SelectedIndex = -1 Then
            MessageBox.Show("削除するフォルダを選択してください。", "選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' lbFolder.Text is the text of the selected row, so the prompt names the folder that is
        ' about to be removed.
        If MessageBox.Show(lbFolder.Text & " を削除してもよろしいですか？", "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        lbFolder.Items.RemoveAt(lbFolder.SelectedIndex)
    End Sub

    ''' <summary>
    ''' 壁紙の自動変更コンボボックス SelectedIndexChanged イベント
    ''' </summary>
    ''' <remarks>Index に合わせて pnlAutoChange1 と pnlAutoChange2 を表示する</remarks>
    Private Sub cbAutoChange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoChange.SelectedIndexChanged
        ' Index 0 (timer) shows only pnlAutoChange1, and index 1 (set times) shows only
        ' pnlAutoChange2. Indexes 2 and 3 (startup only, never) hide both panels.
        pnlAutoChange1.Visible = (cbAutoChange.SelectedIndex = 0)
        pnlAutoChange2.Visible = (cbAutoChange.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' 自動変更間隔 Enter イベント
    ''' </summary>
    ''' <remarks>フォーカスが当たった一桁の数字を選択する</remarks>
    Private Sub udInterval_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udInterval.Enter
        ' The selection length is the digit count of the current value, so the whole number is
        ' highlighted. For example, a value of 15 gives "15", and both characters are selected.
        udInterval.Select(0, udInterval.Value.ToString.Length)
    End Sub

    ''' <summary>
    ''' 自動変更時刻追加ボタン Click イベント
    ''' </summary>
    ''' <remarks>dlgInput form を表示し、入力された時刻を表示する</remarks>
    Private Sub btnTimeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeAdd.Click
        ' The entered text is read from diAdd.txtInput after the dialog closes, so Dispose must
        ' stay after that read.
        Dim diAdd As New dlgInput("")

        If diAdd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If lbTime.Items.Contains(diAdd.txtInput.Text) Then
                MessageBox.Show(diAdd.txtInput.Text & " は既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                lbTime.Items.Add(diAdd.txtInput.Text)
            End If
        End If

        diAdd.Dispose()
    End Sub

    ''' <summary>
    ''' 自動変更時刻編集ボタン Click イベント
    ''' </summary>
    ''' <remarks>dlgInput form に指定時刻を表示し、編集された時刻を表示する</remarks>
    Private Sub btnTimeEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeEdit.Click
        If lbTime.SelectedIndex = -1 Then
            MessageBox.Show("編集する時刻を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim diEdit As New dlgInput(lbTime.Text)
        Dim BackUp As String

        If diEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The selected entry is saved and replaced with a placeholder so the duplicate check
            ' below does not match the entry being edited. Without it, confirming "08:00"
            ' unchanged would find "08:00" in the list and be rejected.
            BackUp = CStr(lbTime.Items(lbTime.SelectedIndex))
            lbTime.Items(lbTime.SelectedIndex) = "Dummy"

            If lbTime.Items.Contains(diEdit.txtInput.Text) Then
                MessageBox.Show(diEdit.txtInput.Text & " は既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On a duplicate, the saved original is put back, leaving the list as it was
                ' before the edit.
                lbTime.Items(lbTime.SelectedIndex) = BackUp
            Else
                lbTime.Items(lbTime.SelectedIndex) = diEdit.txtInput.Text
            End If

        End If

        diEdit.Dispose()
    End Sub

    ''' <summary>
    ''' 自動変更時刻削除ボタン Click イベント
    ''' </summary>
    ''' <remarks>lbTime.SelectedIndex 番目を削除する</remarks>
    Private Sub btnTimeDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeDelete.Click
        If lbTime.SelectedIndex = -1 Then
            ' RemoveAt below needs a valid index, so a missing selection stops here, the same way
            ' as in btnTimeEdit_Click.
            MessageBox.Show("編集する時刻を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show(lbTime.Text & " を削除してもよろしいですか？", "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        lbTime.Items.RemoveAt(lbTime.SelectedIndex)
    End Sub

    ''' <summary>
    ''' 壁紙の表示位置 SelectedIndexChanged イベント
    ''' </summary>
    ''' <remarks>Index に合わせて cbWidePattern を Enabled する</remarks>
    Private Sub cbViewPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbViewPattern.SelectedIndexChanged
        ' The wide-pattern choice and its label are enabled only when the selected view index
        ' equals WallpaperLocation.Stretch. This depends on the cbViewPattern item order matching
        ' that value.
        lblWidePattern.Enabled = (cbViewPattern.SelectedIndex = WallpaperLocation.Stretch)
        cbWidePattern.Enabled = (cbViewPattern.SelectedIndex = WallpaperLocation.Stretch)
    End Sub

    ''' <summary>
    ''' 壁紙の背景色 DrawItem イベント
    ''' </summary>
    ''' <remarks>DrawMode.OwnerDrawFixed DropDownStyle.DropDownList</remarks>
    Private Sub cbBackgroundColor_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cbBackgroundColor.DrawItem
        '** アイテムが選択されていないの場合は抜ける
        If e.Index = -1 Then Exit Sub

        ' Each item is a colour name string added in SettpView, and that name is used both for the
        ' swatch colour and for the label.
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        Dim strColorName As String = CStr(cmb.Items(e.Index))

        '** アイテムの背景を描画
        e.DrawBackground()
        '** 色のサンプルを描画する四角形の設定
        Dim rect As New RectangleF()
        ' The swatch is inset 3 pixels and is 30 pixels wide, and its height is the row height
        ' minus 7. For example, a 16-pixel row gives a 9-pixel-tall swatch.
        rect.X = e.Bounds.X + 3
        rect.Y = e.Bounds.Y + 3
        rect.Width = 30
        rect.Height = e.Bounds.Height - 7
        '** 色のサンプルを描画
        Using brSample As New SolidBrush(Color.FromName(strColorName))
            e.Graphics.FillRectangle(brSample, rect.X, rect.Y, rect.Width, rect.Height)
        End Using
        '** サンプルを描画した色を枠線で囲む
        Using pnFrame As New Pen(e.ForeColor)
            e.Graphics.DrawRectangle(pnFrame, rect.X, rect.Y, rect.Width, rect.Height)
        End Using
        '** 色の名前を描画する場所の設定
        Dim rect2 As New RectangleF()
        ' The name starts 5 pixels right of the swatch, at Bounds.X + 3 + 30 + 5 = Bounds.X + 38.
        rect2.X = rect.Right + 5
        rect2.Y = e.Bounds.Y + 1
        rect2.Width = e.Bounds.Width - rect.Width
        rect2.Height = e.Bounds.Height
        '** 色の名前を描画
        Using brText As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(strColorName, e.Font, brText, rect2)
        End Using
        '** フォーカスの四角形を描画 
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' 全般 Page に各 Control の値を表示する
    ''' </summary>
    ''' <remarks>Load Event 時の処理</remarks>
    Private Sub SettpGeneral()
        ' This is set before cbMonitorLocation has items, so chkShowMonitor_CheckedChanged enables
        ' the combo but skips its message box.
        chkShowMonitor.Checked = Settings.Instance.ShowMonitor
        cbMonitorLocation.Items.Add("画面の左下に表示")
        cbMonitorLocation.Items.Add("画面の右下に表示")
        cbMonitorLocation.SelectedIndex = Settings.Instance.MonitorLocationIndex
        chkStartupFlag.Checked = Settings.Instance.StartupFlag
        chkJPGFile.Checked = Settings.Instance.JPGFile
        chkBMPFile.Checked = Settings.Instance.BMPFile
        chkGIFFile.Checked = Settings.Instance.GIFFile
        chkPNGFile.Checked = Settings.Instance.PNGFile
        chkICOFile.Checked = Settings.Instance.ICOFile
        chkDeleteWallpaper.Checked = Settings.Instance.DeleteWallpaper
    End Sub

    ''' <summary>
    ''' フォルダ Page に各 Control の値を表示する
    ''' </summary>
    ''' <remarks>Load Event 時の処理</remarks>
    Private Sub SettpFolder()
        '** lbFolder をクリアする
        lbFolder.Items.Clear()

        '** lbFolder に入れられた文字列が存在すればそれを追加する
        For Each Path As String In Settings.Instance.FolderPath
            ' Empty entries in the stored folder array are skipped, so they never appear in the
            ' list or get saved back.
            If Path = "" Then Continue For
            lbFolder.Items.Add(Path)
        Next
        chkSubFolder.Checked = Settings.Instance.CheckSubFolder
    End Sub

    ''' <summary>
    ''' 自動変更 Page に各 Control の値を表示する
    ''' </summary>
    ''' <remarks>Load Event 時の処理</remarks>
    Private Sub SettpChange()
        '** cbAutoChange に Item を追加し、Index を選択する
        cbAutoChange.Items.Clear()
        ' The order of these items gives AutoChangeIndex its meaning, and it must match the panel
        ' indexes used in cbAutoChange_SelectedIndexChanged.
        cbAutoChange.Items.Add("起動時 + タイマーによる変更")
        cbAutoChange.Items.Add("起動時 + 時刻による変更")
        cbAutoChange.Items.Add("起動時のみの変更")
        cbAutoChange.Items.Add("変更しない")
        cbAutoChange.SelectedIndex = Settings.Instance.AutoChangeIndex

        '** 変更間隔を設定
        udInterval.Value = Settings.Instance.ChangeInterval

        '** pnlAutoChange2 を初期化し、lbTime に時刻を入れる
        lbTime.Items.Clear()
        ' Stored times are added as they are, with no empty-entry or duplicate filtering, unlike
        ' the folder list.
        For Each Time As String In Settings.Instance.ChangeTime
            lbTime.Items.Add(Time)
        Next
    End Sub

    ''' <summary>
    ''' 表示 Page に各 Control の値を表示する
    ''' </summary>
    ''' <remarks>Load Event 時の処理</remarks>
    Private Sub SettpView()
        '** cbViewPattern に Item を追加し、Index を選択する
        cbViewPattern.Items.Add("中央に表示")
        cbViewPattern.Items.Add("並べて表示")
        cbViewPattern.Items.Add("拡大または縮小して表示")
        ' Setting the index fires cbViewPattern_SelectedIndexChanged, which sets whether
        ' cbWidePattern is enabled for the saved pattern.
        cbViewPattern.SelectedIndex = Settings.Instance.ViewPatternIndex

        '** cbWidePattern に Item を追加し、Index を選択する
        cbWidePattern.Items.Add("縦横比率を変更し、スクリーンサイズで表示")
        cbWidePattern.Items.Add("縦横比率を変更せず、スクリーン内で最大表示")
        cbWidePattern.Items.Add("縦横比率を変更せず、上下または左右を削って表示")
        cbWidePattern.SelectedIndex = Settings.Instance.WidePatternIndex

        '** cbOrder に Item を追加し、Index を選択する
        cbOrder.Items.Add("フォルダ、ファイル共にランダム表示")
        cbOrder.Items.Add("フォルダのみランダム表示、ファイルは順に表示")
        cbOrder.Items.Add("フォルダ、ファイル共に順に表示")
        cbOrder.SelectedIndex = Settings.Instance.OrderIndex

        '** cbBackgroundColor に Item を追加する
        Dim ColorProperty As Reflection.MemberInfo() = GetType(Drawing.Color).GetProperties() '各Colorのプロパティを取得する
        For Each ColorItem As Reflection.MemberInfo In ColorProperty
            Dim dColor As Color = Color.FromName(ColorItem.Name)

            ' Color.FromName returns all-zero ARGB for a name that is not a known colour, so
            ' non-colour properties are dropped here. Transparent has A = 0 but RGB 255, 255, 255,
            ' so it passes this test and is removed by the next one instead.
            If dColor.A = 0 And dColor.R = 0 And dColor.G = 0 And dColor.B = 0 Then
                '** 透明色の場合は除外
            ElseIf ColorItem.Name <> "White" And _
                   dColor.R = Color.White.R And _
                   dColor.G = Color.White.G And _
                   dColor.B = Color.White.B Then
                '** White 以外で白と同じ色の場合は除外
            Else
                ' Only known colours that are not white-equivalent reach the list. After the loop
                ' the first item is selected as a default, and then it is replaced by the saved
                ' colour name.
                cbBackgroundColor.Items.Add(ColorItem.Name)
            End If
        Next

        '** cbBackgroundColor.Items から Index を取得する
        If cbBackgroundColor.Items.Count <> 0 Then cbBackgroundColor.SelectedIndex = 0

        '** Settings から書かれている色を表示する
        cbBackgroundColor.Text = Settings.Instance.BackgroundColor.ToString.Replace("Color [", "").Replace("]", "")

    End Sub

End Class
