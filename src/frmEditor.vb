Public Class frmEditor

  ''' <summary>
  ''' フォームロード
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub frmEditor_Load( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles MyBase.Load

    ' 現在のエディタ設定を表示
    Me.txtEditor.Text = gstrPathEditor
  End Sub

  ''' <summary>
  ''' 設定処理
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub btnSet_Click( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles btnSet.Click

    ' gsEditorExecute reads gstrPathEditor, and the next start reads FILE/EDITOR.
    gstrPathEditor = Me.txtEditor.Text.Trim
    gsSetIniInfo("FILE", "EDITOR", gstrPathEditor)
    Me.Close()
  End Sub

  ''' <summary>
  ''' 閉じる
  ''' </summary>
  ''' <param name="sender">イベント発生元</param>
  ''' <param name="e">イベント引数</param>
  ''' <remarks></remarks>
  Private Sub btnClose_Click( _
        ByVal sender As System.Object _
      , ByVal e As System.EventArgs _
    ) Handles btnClose.Click

    Me.Close()
  End Sub

End Class
