' Builds a search-condition formula in a Windows Forms user control and checks it before a search
' runs. A word and a condition kind are joined into a sentence in lstSentence. Copying a selected
' sentence appends it in 「」 to txtFormula and records its word and kind at the same index in
' FindWords and FindJyokens. The And/Or, parenthesis, undo and clear buttons edit only the tail of
' the formula, and fCheckFormula gates each of them; undo and the parenthesis checks read the two
' lists back. Initialize must run before any handler, since it creates the lists and sets the
' connector text the checks compare against.
Option Explicit On
Public Class ctlFind

#Region "列挙体定義"

    ''' <summary>
    ''' 条件の種類列挙
    ''' </summary>
    ''' <remarks></remarks>
    Enum JyokenKbn
        ''' <summary>
        ''' None is -1, so the rest count up from 0: Include is 0 through WildCard 6.
        ''' </summary>
        None = -1       'なし
        Include         'を含む
        NotInclude      'を含まない
        Start           'で始まる
        NotStart        'で始まらない
        Finish          'で終わる
        NotFinish       'で終わらない
        WildCard        'ワイルドカード
    End Enum
#End Region

#Region "変数宣言"
    '条件に入力された検索単語/条件の種類コレクション
    Public FindWords As ArrayList
    ''' <summary>
    ''' Kept parallel to FindWords: index n in both lists describes the n-th sentence copied into
    ''' the formula, in formula order.
    ''' </summary>
    Public FindJyokens As ArrayList

    ''' <summary>
    ''' Connector text chosen in Initialize; every end-of-formula test compares against these two
    ''' fields, so they must be set before any handler or InputCheck runs.
    ''' </summary>
    Private mstrAnd As String
    Private mstrOr As String
#End Region

#Region "公開プロパティ"
    ''' <summary>
    '''  条件式を公開
    ''' </summary>
    Public Property prpFormula() As String
        Get
            ' Returns the raw, untrimmed text; assigning it replaces the text without touching
            ' FindWords or FindJyokens, which undo and the parenthesis checks still read.
            Return txtFormula.Text
        End Get
        Set(ByVal value As String)
            txtFormula.Text = value
        End Set
    End Property

    ''' <summary>
    '''  大文字小文字区別(True or False)
    ''' </summary>
    Public Property prpCharCase() As Boolean
        Get
            Return chkCase.Checked
        End Get
        Set(ByVal value As Boolean)
            chkCase.Checked = value
        End Set
    End Property

    ''' <summary>
    '''  空白無視(True or False)
    ''' </summary>
    Public Property prpIgnoreBlank() As Boolean
        Get
            Return chkBlank.Checked
        End Get
        Set(ByVal value As Boolean)
            chkBlank.Checked = value
        End Set
    End Property
#End Region

#Region "初期化メソッド"

    ''' <summary>
    ''' コントロールを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()

        '■「-条件文作成」
        '◇「検索条件」コントロール
        txtWord.Clear()

        ' Items are added in the same order as JyokenKbn, so SelectedIndex 0 to 6 lines up with
        ' Include to WildCard and -1 with None.
        With cmbJyoken.Items
            .Clear()
            .Add(GC_strJyoken_Include)
            .Add(GC_strJyoken_NotInclude)
            .Add(GC_strJyoken_Start)
            .Add(GC_strJyoken_NotStart)
            .Add(GC_strJyoken_End)
            .Add(GC_strJyoken_NotEnd)
            .Add(GC_strJyoken_WildCard)
        End With

        '◇「条件文ができあがっていくコントロール」
        lstSentence.Items.Clear()

        '◇「追加」を押せなくする
        btnAdd.Enabled = False
        '◇「削除」を押せなくする
        btnDel.Enabled = False
        '◇「条件式へコピー」を押せなくする
        btnCopy.Enabled = False
        '■「-条件式作成」
        '◇「条件式」を削除する
        txtFormula.Clear()

        '■「-検索オプション」
        '◇チェックボックスを初期化
        chkCase.Checked = False
        chkBlank.Checked = False
        '■変数
        If Not IsNothing(Me.FindWords) Then
            ' Clearing an existing list keeps the same instance for any holder of the FindWords
            ' reference; it is created only on the first call.
            FindWords.Clear()
        Else
            FindWords = New ArrayList
        End If

        If Not IsNothing(Me.FindJyokens) Then
            FindJyokens.Clear()
        Else
            FindJyokens = New ArrayList
        End If

        '全体の設定によって「かつ」「または」表示を変更
        If basMain.gblnConnectJp Then
            '日本語の場合
            mstrAnd = "かつ"
            mstrOr = "または"
        Else
            '英語の場合
            mstrAnd = "And"
            mstrOr = "Or"
        End If
        ' The button captions and the text appended to the formula come from the same fields, so
        ' what the user sees matches what the checks look for.
        btnAnd.Text = mstrAnd
        btnOr.Text = mstrOr

    End Sub

#End Region

#Region "条件式チェックメソッド"
    ''' <summary>
    ''' 「条件式」のチェック
    ''' </summary>
    ''' <returns>
    ''' True  : OK
    ''' False : Error
    ''' </returns>
    ''' <remarks>「検索」押下時に呼ばれる</remarks>
    Public Function InputCheck() As Boolean

        Dim strMsg As String = ""
        Dim i As Integer
        Dim strFormula As String

        '■条件式チェック

        '条件が入力されているかチェック
        strFormula = txtFormula.Text.Trim

        ' The text is trimmed first, so a formula of only spaces counts as empty.
        If strFormula.Length = 0 Then
            strMsg = "条件式が入力されていません。"
        Else
            '条件がおかしな状態になってないかチェック
            '末尾に接続詞がきてないか

            'and、or、(で終わっているものはだめ
            If strFormula.EndsWith(Me.mstrAnd) OrElse _
               strFormula.EndsWith(Me.mstrOr) OrElse _
               strFormula.EndsWith("(") Then
                strMsg = "条件式が正しくありません。"
                ' GoTo ERR10 skips the remaining checks and sends every error to the single
                ' message display at ERR10.
                GoTo ERR10
            Else

                '単語のコレクションの中身をループして条件文を取り除く
                For i = 0 To FindWords.Count - 1
                    ' The result of each call is fed into the next, so sentence i is handled on
                    ' text the earlier indexes have already changed; this runs before the
                    ' parenthesis count.
                    strFormula = gfReplace(strFormula, FindWords, FindJyokens, i, "", False)
                Next

                '左右の括弧の数が違っている場合
                If strFormula.Replace("(", "").Length <> strFormula.Replace(")", "").Length Then
                    strMsg = "括弧の数が正しくありません。"
                    GoTo ERR10
                End If

            End If
        End If

ERR10:
        ' An empty message means every check passed; otherwise the message is shown and False is
        ' returned.
        If strMsg.Length > 0 Then
            'エラーメッセージがある場合
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InputCheck = False
            Exit Function
        End If

        InputCheck = True

    End Function
#End Region

#Region "フォームイベント"
    ''' <summary>
    ''' 「追加」の制御を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ctrl_Button_Add(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWord.TextChanged, cmbJyoken.SelectedIndexChanged
        'あらかじめ追加を押せなくする
        btnAdd.Enabled = False

        '検索単語が入力されてなかったら抜ける
        If txtWord.TextLength = 0 Then
            ' Add is disabled first and enabled only when both the word and the condition are
            ' present. Clearing the word or resetting the combo box also raises these events,
            ' which disables Add again.
            Exit Sub
        End If

        '条件が選択されてなかったら抜ける
        If cmbJyoken.Text.Length = 0 Then
            Exit Sub
        End If

        '押せるようにする
        btnAdd.Enabled = True

    End Sub

    ''' <summary>
    ''' 「追加」ボタンを押した時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim strWord As String
        Dim strJyoken As String

        Try

            '検索条件を取得
            strWord = txtWord.Text
            strJyoken = cmbJyoken.Text

            ' Both fields are checked again here, since the button state alone does not guarantee
            ' them.
            If strWord.Length > 0 And strJyoken.Length > 0 Then

                '条件文作成
                Dim strSentence As String
                ' A single space joins word and condition. For example, abc and を含む give "abc
                ' を含む". CopyToJyoken splits at the last space, so a word may itself contain
                ' spaces.
                strSentence = strWord & Space(1) & strJyoken

                '条件文がすでに存在しているかチェックして存在している場合はスルー
                Dim lngRtn As Integer

                ' IndexOf matches the exact sentence text, so the same word with a different
                ' condition is still accepted.
                lngRtn = lstSentence.Items.IndexOf(strSentence)
                If lngRtn > -1 Then
                    MessageBox.Show("この条件はすでに設定されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtWord.Focus()
                    txtWord.SelectAll()
                Else
                    '条件文リストに追加
                    lstSentence.Items.Add(strSentence)

                    '追加を押せなくする
                    btnAdd.Enabled = False
                    '条件式へコピーを押せるようにする
                    btnCopy.Enabled = True
                    '削除を押せるようにする
                    btnDel.Enabled = True

                    '次の検索単語が入力しやすいようにフォーカスを検索単語へ移動
                    cmbJyoken.SelectedIndex = -1
                    txtWord.Clear()
                    txtWord.Focus()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 「削除」ボタンを押した時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click

        Try

            Dim lngIndex As Integer
            lngIndex = lstSentence.SelectedIndex

            ' With nothing selected the click does nothing. No is the default button, so pressing
            ' Enter does not delete.
            If lngIndex = -1 Then
                Exit Sub
            End If

            '確認メッセージを表示
            Dim dlgResult As DialogResult
            dlgResult = MessageBox.Show("選択した条件文を削除します。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dlgResult = DialogResult.No Then
                Exit Sub
            End If

            lstSentence.Items.RemoveAt(lngIndex)

            '全削除後はボタンの有効無効を変える
            If lstSentence.Items.Count = 0 Then
                '条件式へコピーを押せなくする
                btnCopy.Enabled = False
                '削除を押せなくする
                btnDel.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 「全削除」ボタンを押した時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        Try
            Dim dlgResult As DialogResult
            dlgResult = MessageBox.Show("すべての条件文を削除します。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dlgResult = DialogResult.No Then
                Exit Sub
            End If

            ' Only the sentence list is cleared; the formula and FindWords/FindJyokens are left as
            ' they are.
            lstSentence.Items.Clear()
            '条件式へコピーを押せなくする
            btnCopy.Enabled = False
            '削除を押せなくする
            btnDel.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 単語リスト選択時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstSentence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSentence.Click

        '単語リストでレコードをクリック時、選択されてなければ「条件式へコピー」を押せなくする
        btnCopy.Enabled = False
        ' Copy is enabled only while a sentence is selected.
        If lstSentence.SelectedItems.Count > 0 Then
            '「条件式へコピー」を押せるようにする
            btnCopy.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' レコードをダブルクリック時に呼ばれる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>単語リストでレコードをダブルクリック、または「条件式へコピー」押下時にWriteされる</remarks>
    Private Sub CopyToJyoken(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSentence.DoubleClick, btnCopy.Click

        Try

            Dim blnResult As Boolean

            If lstSentence.SelectedIndex = -1 Then
                MessageBox.Show("リストから条件式を選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '■条件式のチェック
            blnResult = fCheckFormula(sender, txtFormula.Text)
            '戻り値がtrueの時は次の処理に進む
            '●falseの処理
            If blnResult = False Then Exit Sub
            '●trueの処理

            '条件式へWriteする
            Dim strSentence As String
            Dim intSpc As Integer

            strSentence = lstSentence.SelectedItem.ToString

            '単語リスト選択時は条件式にWrite (文字列全体を「」で括る)
            intSpc = strSentence.LastIndexOf(Space(1))

            'Find関連を作るときに使いやすいようにコレクションに追加
            FindWords.Add(strSentence.Substring(0, intSpc))
            FindJyokens.Add(strSentence.Substring(intSpc).Trim)

            ' A leading space is always appended. On an empty formula this leaves the text
            ' starting with a space, which the TrimStart below removes.
            txtFormula.AppendText(" 「" & strSentence & "」")

            '削除した時\r\nのかたまり(「)の前に改行が残ってしまうので先頭をTrimする
            txtFormula.Text = txtFormula.Text.TrimStart

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 「And,Or」押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddConjunction(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnd.Click, btnOr.Click
        Try
            Dim blnResult As Boolean
            ' And/Or is refused on an empty formula, right after another connector, or when no 「」
            ' sentence exists yet.
            blnResult = fCheckFormula(sender, txtFormula.Text)
            '戻り値がtrueの時は次の処理に進む
            '●falseの処理
            If blnResult = False Then Exit Sub
            '●trueの処理
            If sender Is btnAnd Then
                ' Appended with a leading space, so the connector stays separate from the
                ' preceding 」 or ).
                txtFormula.AppendText(Space(1) & mstrAnd)
            Else
                txtFormula.AppendText(Space(1) & mstrOr)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 「Left」押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        Try
            Dim blnResult As Boolean

            '■条件式のチェック
            '条件式が「And、Or」で終わっていない場合「(」が押せない

            blnResult = fCheckFormula(sender, txtFormula.Text)
            '戻り値がtrueの時は次の処理に進む
            '●falseの処理
            If blnResult = False Then Exit Sub
            '●trueの処理
            txtFormula.AppendText(" (")

        Catch ex As Exception
            '一応やっとく
            MessageBox.Show(ex.Message, "エラー", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 「Right」押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRight.Click
        Try
            Dim blnResult As Boolean
            Dim strFormula As String
            '■条件式チェック

            strFormula = txtFormula.Text.Trim

            blnResult = fCheckFormula(sender, strFormula)
            '戻り値がtrueの時は次の処理に進む
            '●falseの処理
            If blnResult = False Then Exit Sub
            '●trueの処理

            '対応する左の括弧がない場合エラー
            If fCheckKakko(strFormula) Then
                'エラーの場合
                MessageBox.Show("対応する左括弧がありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            txtFormula.AppendText(" )")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 「クリア」押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        Dim dlgResult As DialogResult
        dlgResult = MessageBox.Show("条件式をクリアします。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' Only the formula and the two lists are cleared; the sentence list stays available for
        ' reuse.
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        txtFormula.Clear()

        '変数初期化
        FindWords.Clear()
        FindJyokens.Clear()

    End Sub

    ''' <summary>
    ''' 「元に戻す」押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        Dim lngStart As Integer
        Try
            Dim strFormula As String
            Dim strDeleted As String

            strFormula = txtFormula.Text.Trim

            If strFormula.Length = 0 Then
                Exit Sub
            End If

            ' The last 「」 block is rebuilt from the last FindWords/FindJyokens entries. Its last
            ' occurrence is where the cut starts, and those entries are dropped so the lists stay
            ' in step with the formula.
            If strFormula.EndsWith("」") Then

                Dim lngIndex As Integer

                lngIndex = Me.FindWords.Count - 1

                strDeleted = "「" & FindWords(lngIndex).ToString() & Space(1) & Me.FindJyokens(lngIndex).ToString & "」"

                lngStart = strFormula.LastIndexOf(strDeleted)

                Me.FindWords.RemoveAt(lngIndex)
                Me.FindJyokens.RemoveAt(lngIndex)

            ElseIf strFormula.EndsWith(Me.mstrAnd) Then
                ' For 「a を含む」 And, the length is 11 and the cut starts at 8, leaving "「a を含む」 ",
                ' which the Trim below shortens.
                lngStart = strFormula.Length - mstrAnd.Length

            ElseIf strFormula.EndsWith(Me.mstrOr) Then
                lngStart = strFormula.Length - mstrOr.Length

            ElseIf strFormula.EndsWith("(") OrElse strFormula.EndsWith(")") Then
                ' A parenthesis is one character, so only that character is cut.
                lngStart = strFormula.Length - 1

            End If

            ' If the text ends with none of the handled tokens, lngStart keeps its default 0 and
            ' the whole formula is removed.
            txtFormula.Text = strFormula.Remove(lngStart).Trim

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "内部メソッド"

    ''' <summary>
    ''' 「条件式」チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="strFormula"></param>
    ''' <returns>
    ''' True  : OK
    ''' False : Error 
    ''' </returns>
    ''' <remarks></remarks>
    Private Function fCheckFormula(ByVal sender As Object, ByVal strFormula As String) As Boolean

        Dim blnAnd As Boolean
        Dim blnOr As Boolean

        Try

            ' The sender decides which rules apply, so the same text can be accepted for one
            ' button and refused for another.
            Dim strFml As String = strFormula.Trim
            '●条件式の末尾の判定では括弧を無視する
            If sender Is btnCopy OrElse sender Is lstSentence OrElse sender Is btnAnd OrElse _
               sender Is btnOr OrElse sender Is btnLeft Then
                '()と連続もOK
                strFml = strFml.Replace("(", "").Replace(")", "").Trim
            End If

            blnAnd = strFml.EndsWith(Me.mstrAnd)
            blnOr = strFml.EndsWith(Me.mstrOr)

            If strFml.Length > 0 Then

                '文字がある場合

                '「And」「Or」で終わっていない場合は条件式へコピー、「(」は押せない
                If blnAnd = False And blnOr = False And _
                   (sender Is btnCopy OrElse sender Is btnLeft OrElse sender Is lstSentence) Then
                    Return False
                End If

                '「And」「Or」で終わってる場合は「And」「Or」は押せない
                If (blnAnd Or blnOr) And _
                   (sender Is btnAnd OrElse sender Is btnOr) Then
                    Return False
                End If

                '条件文が含まれていない場合「And」「Or」は押せない
                If strFml.IndexOf("」") = -1 AndAlso (sender Is btnAnd OrElse sender Is btnOr) Then
                    Return False
                End If

                '左括弧がない、または「(」「And」「Or」で終わっている場合「)」は押せない
                If (strFml.IndexOf("(") = -1 OrElse strFml.EndsWith("(") OrElse blnOr OrElse blnAnd) AndAlso sender Is btnRight Then
                    Return False
                End If

            Else
                '無い場合
                If sender Is btnAnd Or sender Is btnOr Or sender Is btnRight Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' 括弧チェック
    ''' </summary>
    ''' <param name="strFormula">条件式</param>
    ''' <returns>
    ''' True  : 左括弧なし
    ''' False : 左括弧あり
    ''' </returns>
    ''' <remarks></remarks>
    Private Function fCheckKakko(ByVal strFormula As String) As Boolean


        Try

            Dim i As Integer

            '単語のコレクションの中身をループして条件文を取り除く
            For i = 0 To FindWords.Count - 1
                ' This applies the same sentence removal as InputCheck, so both count parentheses
                ' on the same text.
                strFormula = gfReplace(strFormula, FindWords, FindJyokens, i, "", False)
            Next i

            '左右の括弧の数が違っている場合
            If strFormula.Replace("(", "").Length <> strFormula.Replace(")", "").Length Then
                ' False means the counts differ, so an open "(" remains and btnRight_Click may
                ' append ")".
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

End Class
