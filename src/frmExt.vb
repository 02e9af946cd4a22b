''' <summary>
''' Edits a list of file extensions, saved under key UNEXEC in section FILE of the ini file. Load
''' fills the list box from the shared array gstrExtNon, uppercasing entries and skipping blank
''' ones. The add and delete buttons change only the list box and set mblnEdit. On close, if
''' anything changed, the user is asked to confirm. After confirmation the list is copied back into
''' gstrExtNon and written to the ini file as one semicolon-separated string.
''' </summary>
Public Class frmExt

  ' 変更を行ったか？
  Private mblnEdit As Boolean

  ''' <summary>
  ''' フォームクローズ
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub frmExt_FormClosing( _
        ByVal sender As Object _
      , ByVal e As System.Windows.Forms.FormClosingEventArgs _
    ) Handles Me.FormClosing

    Dim msgRes As DialogResult
    Dim iCou As Integer
    Dim strExt As String
    Try
      ' With no edits since Load, the form closes without a prompt, and neither gstrExtNon nor the
      ' ini file is touched.
      If Not mblnEdit Then
        Exit Sub
      End If

      msgRes = MessageBox.Show("保存します。よろしいですか？", _
                               "確認", _
                               MessageBoxButtons.YesNoCancel, _
                               MessageBoxIcon.Question)
      ' Cancel keeps the form open through e.Cancel. No lets it close without saving, so
      ' gstrExtNon and the ini value keep their earlier contents.
      If msgRes = Windows.Forms.DialogResult.Cancel Then
        ' 「キャンセル」時
        e.Cancel = True
        Exit Sub
      ElseIf msgRes = Windows.Forms.DialogResult.No Then
        ' 「いいえ」時
        Exit Sub
      End If

      ' 配列初期化
      gstrExtNon = Nothing
      ' Resetting to no slot leaves no old entries behind. When the list is empty, the array stays
      ' empty and the value written to the ini file is an empty string.
      ReDim gstrExtNon(-1)

      strExt = ""
      If Me.lstExt.Items.Count > 0 Then
        ' This grows the empty array to one slot per list item, so three items give indices 0 to
        ' 2.
        ReDim Preserve gstrExtNon(Me.lstExt.Items.Count - 1)

        For iCou = 0 To Me.lstExt.Items.Count - 1
          gstrExtNon(iCou) = Me.lstExt.Items.Item(iCou).ToString
        Next
        ' Items TXT, LOG and BAK become "TXT;LOG;BAK". The array is refilled before the write, so
        ' the next Load shows the list just saved.
        strExt = String.Join(";", gstrExtNon)
      End If

      ' iniファイルへの書き込み
      gsSetIniInfo("FILE", "UNEXEC", strExt)

    Catch ex As Exception
      ' The handler does not set e.Cancel when it catches an error, so the form still closes after
      ' the message.
      MessageBox.Show(ex.Message, _
                      "エラー", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' フォームロード
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub frmExt_Load( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles MyBase.Load

    Dim iCou As Integer
    Try
      With Me.lstExt
        .Items.Clear()
        ' A Nothing or empty array leaves the list empty. Entries are uppercased so that the
        ' duplicate check in btnAdd_Click compares like with like.
        If Not IsNothing(gstrExtNon) AndAlso gstrExtNon.Length > 0 Then
          For iCou = gstrExtNon.GetLowerBound(0) To gstrExtNon.GetUpperBound(0)
            If gstrExtNon(iCou).Trim.Length > 0 Then
              .Items.Add(gstrExtNon(iCou).ToUpper)
            End If
          Next
        End If
      End With

      ' Add stays off until txtExt_TextChanged sees non-blank text.
      Me.btnAdd.Enabled = False
      Me.txtExt.Focus()

      ' This is reset after loading, so opening and then closing the form without edits shows no
      ' prompt.
      mblnEdit = False
    Catch ex As Exception
      MessageBox.Show(ex.Message, _
                      "エラー", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' リストへ追加処理
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub btnAdd_Click( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles btnAdd.Click

    Dim iCou As Integer
    Dim strExt As String
    Try
      iCou = -1

      ' Input is trimmed and uppercased, so " txt" matches a stored "TXT". A leading dot is kept,
      ' so ".TXT" and "TXT" count as different entries.
      strExt = Me.txtExt.Text.Trim.ToUpper
      iCou = Me.lstExt.Items.IndexOf(strExt)
      ' For a duplicate, the existing entry is selected and the typed text is highlighted for
      ' retyping. The list and mblnEdit stay unchanged.
      If iCou > -1 Then
        MessageBox.Show("この拡張子はすでにリストにあります。", _
                        "確認", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

        Me.lstExt.SelectedIndex = iCou
        Me.txtExt.Focus()
        Me.txtExt.SelectAll()
        Exit Sub
      End If

      Me.lstExt.Items.Add(strExt)
      Me.lstExt.Refresh()

      Me.txtExt.Clear()
      Me.btnAdd.Enabled = False
      Me.btnDel.Enabled = False

      Me.txtExt.Focus()

      mblnEdit = True
    Catch ex As Exception
      MessageBox.Show(ex.Message, _
                      "エラー", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' リストより削除
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub btnDel_Click( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles btnDel.Click

    Dim iInd As Integer
    Try
      iInd = Me.lstExt.SelectedIndex
      ' With no selection, nothing is removed and mblnEdit stays unchanged.
      If iInd = -1 Then
        Exit Sub
      End If
      Me.lstExt.Items.RemoveAt(iInd)

      ' Delete stays off until the list is clicked again.
      Me.btnDel.Enabled = False
      Me.txtExt.Focus()

      mblnEdit = True
    Catch ex As Exception
      MessageBox.Show(ex.Message, _
                      "エラー", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' リストボックスクリック処理
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub lstExt_Click( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles lstExt.Click

    ' This fires on any click in the list, including one that selects nothing. btnDel_Click
    ' therefore checks SelectedIndex itself.
    Me.btnDel.Enabled = True
  End Sub

  ''' <summary>
  ''' テキストボックス文字列変更
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub txtExt_TextChanged( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles txtExt.TextChanged

    Dim iInd As Integer
    Try
      iInd = Me.lstExt.SelectedIndex
      If iInd > -1 Then
        Me.lstExt.SelectedIndex = iInd
      End If

      Me.btnAdd.Enabled = False
      ' Text made only of spaces leaves Add disabled.
      If Me.txtExt.Text.Trim.Length > 0 Then
        Me.btnAdd.Enabled = True
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message, _
                      "エラー", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)
    End Try
  End Sub

End Class
