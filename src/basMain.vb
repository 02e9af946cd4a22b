' Holds the program-wide state that the screens share: structures for the area, find and edit
' screen values, per-file and per-line search results, and global flags and counts. Settings are
' read from and written to an ini file through gfGetIniInfo and gsSetIniInfo, so gstrPathInifile
' must be set before either is called. gsInitST_SCR resets one or all sections of gstuScr.
' gsEditorExecute opens a file in a configured editor or Notepad, optionally at a line.
' gfChangeConnection switches a search formula's And/Or connectors between English and Japanese,
' using gfReplace to hide each quoted word-and-condition term behind an @index placeholder while
' the connectors are swapped.
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Module basMain

  ''' <summary>画面項目構造体
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_SCR
    ''' <summary>
    ''' Each of the three sections can be reset on its own by passing the matching SCR value to
    ''' gsInitST_SCR.
    ''' </summary>
    Dim AREA As ST_AREA
    Dim FIND As ST_FIND
    Dim EDIT As ST_EDIT
  End Structure

  ''' <summary>エリア画面項目
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_AREA
    Dim strSearchFile As String
    ''' <summary>
    ''' Set to Nothing on reset rather than to an empty array, so code that reads the patterns must
    ''' check for Nothing before looping over them.
    ''' </summary>
    Dim strFilePattern() As String
    Dim strSearchFolder As String
    Dim blnSubFolder As Boolean
    Dim strFindFormula As String
    Dim strFindOption As String
    Dim strEditTarget As String
    Dim strEditExec As String
    Dim strEditOption As String
    Dim strEditSave As String
  End Structure

  ''' <summary>検索画面項目
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_FIND
    Dim strFormula As String
    Dim blnCase As Boolean
    Dim blnBlank As Boolean
    ''' <summary>
    ''' Parallel to aryFindJyokens: gfReplace pairs the word and the condition at the same index, so
    ''' both lists must have at least as many entries as the index used.
    ''' </summary>
    Dim aryFindWords As ArrayList
    Dim aryFindJyokens As ArrayList
  End Structure

  ''' <summary>編集画面項目
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_EDIT
    Dim enmTarget As ctlEdit.ExecTarget
    Dim enmExecKbn As ctlEdit.ExecKbn
    Dim intSelectExec As Integer
    Dim intX As Integer
    Dim intY As Integer
    Dim strA As String
    Dim strB As String
    Dim strC As String
    Dim blnCase As Boolean
    Dim blnBlank As Boolean
    Dim enmSave As ctlEdit.SaveKbn
    Dim strSaveDir As String
    Dim strSaveExt As String
  End Structure

  ''' <summary>ファイル情報
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_FILE
    Dim strFilePath As String
    Dim strFileName As String
    Dim strFolder As String
    Dim dtUpdate As DateTime
    Dim intFindLineCnt As Integer
    ''' <summary>
    ''' Holds the line data kept for this file.
    ''' </summary>
    Dim stuLineInfo() As ST_LINE
    Dim blnExecTargetExt As Boolean
    Dim blnExecTargetSel As Boolean
  End Structure

  ''' <summary>行情報
  ''' </summary>
  ''' <remarks></remarks>
  Public Structure ST_LINE
    Dim intLineNo As Integer
    Dim strLineData As String
    Dim blnChangeTarget As Boolean
  End Structure

  ''' <summary>スクリーン選択列挙
  ''' </summary>
  ''' <remarks></remarks>
  Public Enum SCR As Integer
    ''' <summary>
    ''' ALL is the default argument of gsInitST_SCR and resets every section.
    ''' </summary>
    ALL = 0
    AREA
    FIND
    EDIT
  End Enum

  ''' <summary>iniファイルパス</summary>
  Public gstrPathInifile As String

  ''' <summary>エディタパス</summary>
  Public gstrPathEditor As String

  ''' <summary>実行済フラグ</summary>
  Public gblnExecFlg As Boolean

  ''' <summary>ファイル選択キャンセルフラグ</summary>
  Public gblnCancelFlg As Boolean

  ''' <summary>エリア指定チェック</summary>
  Public gblnSetBtn As Boolean

  ''' <summary>メインから呼ばれたか</summary>
  Public gblnCalledByMain As Boolean

  ''' <summary>画面項目構造体</summary>
  Public gstuScr As ST_SCR

  ''' <summary>ファイル情報構造体</summary>
  Public gstuFileInfo() As ST_FILE

  ''' <summary>検索対象ファイル数</summary>
  Public gintFileCnt As Integer

  ''' <summary>検索対象拡張子に該当するファイル数</summary>
  Public gintExtExecCnt As Integer

  ''' <summary>検索対象拡張子に該当しないファイル数</summary>
  Public gintExtNotExecCnt As Integer

  Public gblnCloseConfirm As Boolean

  ''' <summary>接続文字日本語変換フラグ</summary>
  Public gblnConnectJp As Boolean

  ''' <summary>接続文字英語</summary>
  Public gstrConnect_And As String

  ''' <summary>接続文字英語</summary>
  Public gstrConnect_Or As String

  ''' <summary>検索範囲以外のファイル一覧 ※csvフォーマット</summary>
  Public gstrExtNon() As String

  ''' <summary>条件：含む</summary>
  Public Const GC_strJyoken_Include As String = "を含む"
  ''' <summary>条件：含まない</summary>
  Public Const GC_strJyoken_NotInclude As String = "を含まない"
  ''' <summary>条件：で始まる</summary>
  Public Const GC_strJyoken_Start As String = "で始まる"
  ''' <summary>条件：で始まらない</summary>
  Public Const GC_strJyoken_NotStart As String = "で始まらない"
  ''' <summary>条件：で終わる</summary>
  Public Const GC_strJyoken_End As String = "で終わる"
  ''' <summary>条件：で終わらない</summary>
  Public Const GC_strJyoken_NotEnd As String = "で終わらない"
  ''' <summary>条件：ﾜｲﾙﾄﾞｶｰﾄﾞ</summary>
  Public Const GC_strJyoken_WildCard As String = "ワイルドカード"

  ''' <summary>
  ''' Character capacity of the buffer used for ini reads.
  ''' </summary>
  Private Const CintBuffLen As Integer = 1024

  ''' <summary>ファイルから情報を取得する
  ''' </summary>
  ''' <param name="strSectin">セクション名</param>
  ''' <param name="strEntry">エントリ名</param>
  ''' <param name="strDefault">エントリが見つからない場合に返す初期値</param>
  ''' <returns>エントリの値</returns>
  ''' <remarks></remarks>
  Public Function gfGetIniInfo(ByVal strSectin As String, _
                        ByVal strEntry As String, _
                        Optional ByVal strDefault As String = Nothing) As String

    Dim strAns As StringBuilder

    strAns = New StringBuilder(CintBuffLen)

    ' The buffer's capacity is passed as its size, so values longer than CintBuffLen characters
    ' come back cut short.
    GetPrivateProfileString(strSectin, strEntry, strDefault, strAns, Convert.ToUInt32(strAns.Capacity), gstrPathInifile)

    gfGetIniInfo = strAns.ToString()

  End Function

  ''' <summary>iniファイルに情報を書き込む
  ''' </summary>
  ''' <param name="strSectin">セクション名</param>
  ''' <param name="strEntry">エントリ名</param>
  ''' <param name="strValue">値</param>
  ''' <remarks></remarks>
  Public Sub gsSetIniInfo(ByVal strSectin As String, _
                      ByVal strEntry As String, _
                      ByVal strValue As String)

    ' Writes to the same ini file that gfGetIniInfo reads, so a value written here is what a later
    ' read of that section and entry returns.
    WritePrivateProfileString(strSectin, strEntry, strValue, gstrPathInifile)

  End Sub

  ''' <summary>画面構造体の初期化処理
  ''' </summary>
  ''' <param name="enmScr"></param>
  ''' <remarks></remarks>
  Public Sub gsInitST_SCR(Optional ByVal enmScr As SCR = SCR.ALL)

    If enmScr = SCR.ALL Or enmScr = SCR.AREA Then
      '○エリア指定画面
      gstuScr.AREA.strSearchFile = ""
      gstuScr.AREA.strFilePattern = Nothing
      gstuScr.AREA.strSearchFolder = ""
      gstuScr.AREA.blnSubFolder = False
    End If

    If enmScr = SCR.ALL Or enmScr = SCR.FIND Then
      '○検索条件画面
      gstuScr.FIND.strFormula = ""
      gstuScr.FIND.blnCase = False
      gstuScr.FIND.blnBlank = False
      ' Clearing an existing list instead of creating a new one means any other holder of the same
      ' ArrayList reference also sees it emptied.
      If Not IsNothing(gstuScr.FIND.aryFindWords) Then
        gstuScr.FIND.aryFindWords.Clear()
      Else
        gstuScr.FIND.aryFindWords = New ArrayList
      End If
      If Not IsNothing(gstuScr.FIND.aryFindJyokens) Then
        gstuScr.FIND.aryFindJyokens.Clear()
      Else
        gstuScr.FIND.aryFindJyokens = New ArrayList
      End If
    End If

    If enmScr = SCR.ALL Or enmScr = SCR.EDIT Then
      '○編集処理画面
      gstuScr.EDIT.enmTarget = ctlEdit.ExecTarget.TargetNone
      ' Edit defaults are no target, the Del operation and no save mode.
      gstuScr.EDIT.enmExecKbn = ctlEdit.ExecKbn.Del
      gstuScr.EDIT.intSelectExec = 0
      gstuScr.EDIT.intX = 0
      gstuScr.EDIT.intY = 0
      gstuScr.EDIT.strA = ""
      gstuScr.EDIT.strB = ""
      gstuScr.EDIT.strC = ""
      gstuScr.EDIT.blnCase = False
      gstuScr.EDIT.blnBlank = False
      gstuScr.EDIT.enmSave = ctlEdit.SaveKbn.SaveNon
      gstuScr.EDIT.strSaveDir = ""
      gstuScr.EDIT.strSaveExt = ""
    End If

  End Sub

  ''' <summary>エディタ起動
  ''' </summary>
  ''' <param name="strOpenFilePath">開くファイル(のフルパス)</param>
  ''' <param name="intLineNo">対象行番号</param>
  ''' <remarks></remarks>
  Public Sub gsEditorExecute(ByVal strOpenFilePath As String, _
                             Optional ByVal intLineNo As Integer = 0)

    Dim strCommand As String = ""
    Dim strArgument As String = ""
    Dim intRtn As Integer
    Dim i As Integer
    Dim strPath, strEnd As String
    Dim intIdx As Integer

    ' The editor setting is split at its last ".exe". The part up to and including ".exe" is the
    ' program, and the rest is an argument template.
    strEnd = ".exe"
    ' Used whenever the configured program path does not exist.
    strPath = "NOTEPAD"
    Try

      'エディタパスの設定
      gstrPathEditor = gstrPathEditor.Trim
      If Not gstrPathEditor Is Nothing AndAlso gstrPathEditor.Length > 0 Then
        ' Example: "C:\ed\ed.exe -n%L %P" gives intIdx 9, strCommand "C:\ed\ed.exe" and
        ' strArgument " -n%L %P". A match at position 0 is not accepted, so a setting that starts
        ' with ".exe" leaves strCommand empty.
        intIdx = gstrPathEditor.LastIndexOf(strEnd, System.StringComparison.CurrentCultureIgnoreCase)
        If intIdx > 0 Then
          strCommand = gstrPathEditor.Substring(0, intIdx + strEnd.Length)
          If gstrPathEditor.Length > (intIdx + strEnd.Length) Then
            strArgument = gstrPathEditor.Substring(intIdx + strEnd.Length)
          End If
        End If
      End If

      ' When the configured program is missing, the template is dropped along with it, so Notepad
      ' receives only the quoted file path.
      If System.IO.File.Exists(strCommand) Then
        strPath = strCommand
      Else
        strArgument = ""
      End If

      '対象行が指定されている場合、ファイルを開く時に編集位置を指定してファイルを開く
      If intLineNo > 0 AndAlso strArgument.Length > 0 Then
        strArgument = strArgument.Replace("%P", strOpenFilePath)
        strArgument = strArgument.Replace("%L", intLineNo.ToString)
      Else
        strArgument = """" & strOpenFilePath & """"
      End If

      ' Shell returns the new process id, and AppActivate uses it to bring that window to the
      ' front before any keys are sent.
      intRtn = Shell(strPath & Space(1) & strArgument, AppWinStyle.MaximizedFocus)
      AppActivate(intRtn)

      If intLineNo > 0 AndAlso strArgument.Length = strOpenFilePath.Length + 2 Then
        With My.Computer.Keyboard
          For i = 1 To 20
            .SendKeys("(^{HOME})", True)
          Next
          .SendKeys("{DOWN " & CStr(intLineNo - 1) & "}", True)
        End With
      End If
    Catch ex As Exception
      ' Errors are shown to the user and not rethrown, so callers carry on as if the editor
      ' opened.
      MessageBox.Show("エディタ起動時にエラーが発生しました。" & vbCrLf & _
                                "(" & ex.Message & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>条件記号日本語変換
  ''' </summary>
  ''' <param name="strFormula">変換前数式</param>
  ''' <param name="aryWord">検索語句</param>
  ''' <param name="aryJyoken">検索条件</param>
  ''' <param name="blnConnJp">変換ﾌﾗｸﾞ</param>
  ''' <returns>変換後数式</returns>
  ''' <remarks></remarks>
  Public Function gfChangeConnection(ByVal strFormula As String, _
                                     ByVal aryWord As ArrayList, _
                                     ByVal aryJyoken As ArrayList, _
                                     ByVal blnConnJp As Boolean) As String

    Dim i As Integer
    Dim strSrcAnd As String
    Dim strSrcOr As String
    Dim strDestAnd As String
    Dim strDestOr As String

    Try
      ' blnConnJp True turns English connectors into Japanese, and False does the reverse.
      If blnConnJp Then
        strSrcAnd = "And"
        strSrcOr = "Or"
        strDestAnd = "かつ"
        strDestOr = "または"
      Else
        strSrcAnd = "かつ"
        strSrcOr = "または"
        strDestAnd = "And"
        strDestOr = "Or"
      End If

      ' First pass: each term 「word condition」 becomes @i, so connector text inside search words
      ' is not changed. Example: words {"Oracle","x"} and conditions {"を含む","で始まる"} turn "「Oracle
      ' を含む」 Or 「x で始まる」" into "@0 Or @1".
      For i = 0 To aryWord.Count - 1
        strFormula = gfReplace(strFormula, aryWord, aryJyoken, i, "@" & i.ToString, False)
      Next

      ' String.Replace changes every occurrence, and the match is case-sensitive. Only text
      ' already hidden behind a placeholder is protected. Continuing the example, "@0 Or @1"
      ' becomes "@0 または @1".
      strFormula = strFormula.Replace(strSrcAnd, strDestAnd)
      strFormula = strFormula.Replace(strSrcOr, strDestOr)

      ' Second pass: blnReverse=True makes gfReplace search for @i and put the original term back,
      ' giving "「Oracle を含む」 または 「x で始まる」".
      For i = 0 To aryWord.Count - 1
        strFormula = gfReplace(strFormula, aryWord, aryJyoken, i, "@" & i.ToString, True)
      Next

      gfChangeConnection = strFormula
    Catch ex As Exception
      MessageBox.Show("接続文字日本語変換でエラーが発生しました。" & vbCrLf & _
                                "(" & ex.Message & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' On an exception, the formula is returned in whatever state it had reached, which may still
      ' contain placeholders or only some connectors swapped.
      gfChangeConnection = strFormula
    End Try

  End Function

  ''' <summary>置換処理
  ''' </summary>
  ''' <param name="strOldVal">変換前文字列</param>
  ''' <param name="aryWord">検索語句</param>
  ''' <param name="aryJyoken">検索条件</param>
  ''' <param name="intAryIdx">検索範囲インデックス</param>
  ''' <param name="strRepVal">置換文字列</param>
  ''' <param name="blnReverse">検索対象/置換文字列入れ替えFLG</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function gfReplace(ByVal strOldVal As String, _
                            ByVal aryWord As ArrayList, _
                            ByVal aryJyoken As ArrayList, _
                            ByVal intAryIdx As Integer, _
                            ByVal strRepVal As String, _
                            Optional ByVal blnReverse As Boolean = False) As String

    Dim strSrcVal As String
    Dim strTmpVal As String
    Dim strDestVal As String
    Dim intIdx As Integer

    Try
      ' The term is built as the word, one space and the condition, inside 「」. It must match that
      ' exact spacing in the formula. An index outside either list throws, which the Catch below
      ' reports before returning the input unchanged.
      strSrcVal = "「" & aryWord.Item(intAryIdx).ToString & Space(1) & aryJyoken.Item(intAryIdx).ToString & "」"
      ' In reverse mode the search and replacement are swapped, so the placeholder is looked up
      ' and the quoted term is written in its place.
      If blnReverse Then
        strTmpVal = strSrcVal
        strSrcVal = strRepVal
        strRepVal = strTmpVal
      End If

      ' Only the first occurrence is replaced in each call. A term that appears twice keeps its
      ' second copy.
      intIdx = strOldVal.IndexOf(strSrcVal)
      If intIdx < 0 Then Return strOldVal

      ' Example: "「a を含む」 And @1" with replacement "@0" becomes "@0 And @1". The text before and
      ' after the match is kept as it is.
      strDestVal = strOldVal.Substring(0, intIdx) & strRepVal & strOldVal.Substring(intIdx + strSrcVal.Length)

      Return strDestVal
    Catch ex As Exception
      MessageBox.Show("置換処理時にエラーが発生しました。" & vbCrLf & _
                                "(" & ex.Message & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return strOldVal
    End Try

  End Function
End Module
