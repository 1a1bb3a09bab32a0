''' <summary>
''' The screen's settings: the mode the screen starts in, the confirmation before execute and the
''' calendar's first weekday. OK keeps them for this run and for the settings file; Esc drops them.
''' </summary>
Public Class FrmH7630DK_設定
    Inherits Form

    ''' <summary>
    ''' The selected index (0 to 3) is stored as the start mode as it stands, so the order of the
    ''' items added below must match the stored numbers.
    ''' </summary>
    Private mcmbメンテMode As New ComboBox
    Private mchk実行chk As New CheckBox
    Private mcmb週開始曜日 As New ComboBox
    ''' <summary>
    ''' WithEvents lets mbtnOK_Click handle this button. OK has no DialogResult of its own, so the
    ''' dialog closes only after the handler has stored the values.
    ''' </summary>
    Private WithEvents mbtnOK As New Button
    Private mbtnCancel As New Button

    Public Sub New()
        Text = "設定"
        ClientSize = New Size(360, 170)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        Font = New Font("MS UI Gothic", 12.0!)
        ' subItem_Add puts each label and list on one row. The rows sit at y 12 and 44, and the
        ' check box goes below them at 76.
        subItem_Add("初期処理区分", mcmbメンテMode, 12)
        mcmbメンテMode.Items.AddRange(New String() {"フリー", "新規", "変更", "前回のまま"})
        subItem_Add("週開始曜日", mcmb週開始曜日, 44)
        mcmb週開始曜日.Items.AddRange(New String() {"日", "月", "火", "水", "木", "金", "土"})
        mchk実行chk.Text = "実行前に確認する"
        mchk実行chk.Location = New Point(130, 76)
        mchk実行chk.AutoSize = True
        Controls.Add(mchk実行chk)
        mbtnOK.Text = "OK" : mbtnOK.Location = New Point(150, 124)
        mbtnCancel.Text = "中止" : mbtnCancel.Location = New Point(250, 124)
        ' A Cancel result together with CancelButton lets Esc or 中止 close the dialog without
        ' touching any global, which drops the edits.
        mbtnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {mbtnOK, mbtnCancel})
        CancelButton = mbtnCancel

        ' Out-of-range stored values are clamped into the list: 7 gives index 3 (前回のまま), and -2
        ' gives index 0 (フリー).
        mcmbメンテMode.SelectedIndex = Math.Min(Math.Max(gintIniメンテMode, 0), 3)
        ' The weekday is stored as 1 to 7 with 1 = 日, so index = value - 1 (2 gives 月). Any value
        ' outside 1 to 7 falls back to 日.
        mcmb週開始曜日.SelectedIndex = If(gintIni週開始曜日 >= 1 And gintIni週開始曜日 <= 7, gintIni週開始曜日 - 1, 0)
        mchk実行chk.Checked = gblnIni実行chk
    End Sub

    Private Sub subItem_Add(ByVal strName As String, ByVal cmbItem As ComboBox, ByVal intY As Integer)
        Controls.Add(New Label With {.Text = strName, .Location = New Point(12, intY + 4), .AutoSize = True})
        cmbItem.DropDownStyle = ComboBoxStyle.DropDownList
        cmbItem.Location = New Point(130, intY)
        cmbItem.Width = 200
        Controls.Add(cmbItem)
    End Sub

    Private Sub mbtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mbtnOK.Click
        gintIniメンテMode = mcmbメンテMode.SelectedIndex
        gblnIni実行chk = mchk実行chk.Checked
        ' Index 6 (土) is stored as 7, the reverse of the mapping in New.
        gintIni週開始曜日 = mcmb週開始曜日.SelectedIndex + 1
        ' The settings are kept as text in Xml初期設定 (CStr of a Boolean gives "True" or "False") and
        ' reach the file only when clsCommDB.psb共通終了 writes it.
        gobjCommDB.Xml初期設定.XmlメンテMode = CStr(gintIniメンテMode)
        gobjCommDB.Xml初期設定.Xml実行チェック = CStr(gblnIni実行chk)
        gobjCommDB.Xml初期設定.Xml週開始曜日 = CStr(gintIni週開始曜日)
        ' Setting DialogResult on a modal form closes it and returns OK to ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

End Class
