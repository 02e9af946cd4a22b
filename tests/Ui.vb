Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper. It runs a test body on a thread of its own, as the program's UI thread (the
''' program's default form instances live per thread), and answers what the program asks from a
''' queue the test fills: a DialogResult answers a message box, a String an input box or, as a
''' path, a save dialog, and a FormAction drives a window of the program once it is open. With
''' the queue empty, a message box gets Yes or OK.
''' </summary>
Public Module Ui

  Public ReadOnly Answers As New Queue(Of Object)
  ''' <summary>The text of each message box answered, in order.</summary>
  Public ReadOnly Messages As New List(Of String)
  ''' <summary>
  ''' When the test began. After a minute every modal window is cancelled, and after two the
  ''' thread is stopped, so that a failing test cannot hang.
  ''' </summary>
  Private started As Integer

  Public Class FormAction
    Public ReadOnly FormType As Type
    Public ReadOnly Act As Action(Of Form)
    Public Sub New(formType As Type, act As Action(Of Form))
      Me.FormType = formType
      Me.Act = act
    End Sub
  End Class

  ''' <summary>Queues an action for the next open window of type T.</summary>
  Public Sub OnForm(Of T As Form)(act As Action(Of T))
    Answers.Enqueue(New FormAction(GetType(T), Sub(f) act(CType(f, T))))
  End Sub

  Public Sub Run(body As Action)
    Dim failure As Exception = Nothing
    Dim thread As New Threading.Thread(
      Sub()
        Dim tmr As New Timer With {.Interval = 10}
        AddHandler tmr.Tick, AddressOf Answer
        tmr.Start()
        Try
          body()
        Catch ex As Exception
          failure = ex
        End Try
        tmr.Dispose()
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
          frm.Dispose()
        Next
      End Sub)
    Answers.Clear()
    Messages.Clear()
    started = Environment.TickCount
    thread.SetApartmentState(Threading.ApartmentState.STA)
    thread.Start()
    If Not thread.Join(120000) Then
      thread.Abort()
      Assert.True(False, "hung: " & String.Join(" / ", Messages))
    End If
    If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    Assert.True(Environment.TickCount - started < 60000, "timed out: " & String.Join(" / ", Messages))
  End Sub

  ''' <summary>
  ''' Creates frmMain as My.Application does, points it at a fresh INI file holding iniText, and
  ''' shows it, which reads that file.
  ''' </summary>
  Public Function StartMain(Optional iniText As String = "") As frmMain
    Dim app As New Global.WindowsApplication1.My.MyApplication()
    Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
    Dim frm As frmMain = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), frmMain)
    gstrPathInifile = IO.Path.Combine(NewFolder(), "test.ini")
    IO.File.WriteAllText(gstrPathInifile, iniText)
    frm.Show()
    Return frm
  End Function

  ''' <summary>A new empty folder, with the given files (name, text) written in UTF-8.</summary>
  Public Function NewFolder(ParamArray files As String()) As String
    Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "wa1test", Guid.NewGuid().ToString("N"))
    IO.Directory.CreateDirectory(dir)
    For i As Integer = 0 To files.Length - 1 Step 2
      IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.Combine(dir, files(i))))
      IO.File.WriteAllText(IO.Path.Combine(dir, files(i)), files(i + 1))
    Next
    Return dir
  End Function

  ''' <summary>Writes dir/edit.exe, a script that records its arguments in dir/args.txt; returns its path.</summary>
  Public Function RecordingEditor(dir As String) As String
    Dim script As String = IO.Path.Combine(dir, "edit.exe")
    IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" > ""$(dirname ""$0"")/args.txt""" & vbLf)
    Diagnostics.Process.Start("chmod", "+x " & script).WaitForExit()
    Return script
  End Function

  ''' <summary>INI text: the area, find and edit slots 0 as the settings dialogs write them.</summary>
  Public Function AreaIni(dir As String, Optional pattern As String = "*.txt") As String
    Return String.Join(vbLf, "[SAVE_AREA0]", "SEARCH_FILE=" & pattern, "SEARCH_FOLDER=" & dir, "SUB_FOLDER=True", "")
  End Function

  Public Function FindIni(word As String, Optional jyoken As String = "を含む") As String
    Return String.Join(vbLf, "[SAVE_FIND0]", "FIND_LIST_W1=" & word, "FIND_LIST_J1=" & jyoken, "FORMULA=「" & word & " " & jyoken & "」", "")
  End Function

  Public Function EditIni(target As ctlEdit.ExecTarget, kbn As ctlEdit.ExecKbn, idx As Integer, a As String, b As String,
                          save As ctlEdit.SaveKbn, Optional saveTo As String = "") As String
    Return String.Join(vbLf, "[SAVE_EDIT0]", "TARGET=" & CInt(target), "EXEC_KBN=" & CInt(kbn), "EXEC_IDX=" & idx,
                       "VAL_A=""" & a & """", "VAL_B=""" & b & """", "SAVE_METHOD=" & CInt(save), "SAVE_FOLDER=" & saveTo, "SAVE_EXT=" & saveTo, "")
  End Function

  ''' <summary>Calls one of the program's own private methods; ByRef arguments come back in args.</summary>
  Public Function Invoke(obj As Object, name As String, ParamArray args As Object()) As Object
    Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
  End Function

  Private Function Field(obj As Object, name As String) As Object
    Dim t As Type = obj.GetType()
    Do Until t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
      t = t.BaseType
    Loop
    Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
  End Function

  Private Sub Answer(sender As Object, e As EventArgs)
    Dim head As Object
    For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
      head = If(Answers.Count > 0, Answers.Peek(), Nothing)
      If Environment.TickCount - started > 60000 Then
        If frm.Modal Then frm.DialogResult = DialogResult.Cancel
      ElseIf frm.GetType().Name = "MessageBoxForm" AndAlso frm.Visible Then
        Messages.Add(CStr(Field(frm, "msgbox_text")))
        If TypeOf head Is DialogResult Then
          frm.DialogResult = CType(Answers.Dequeue(), DialogResult)
        ElseIf CType(Field(frm, "msgbox_buttons"), MessageBoxButtons) >= MessageBoxButtons.YesNoCancel Then
          frm.DialogResult = DialogResult.Yes
        Else
          frm.DialogResult = DialogResult.OK
        End If
      ElseIf frm.GetType().Name = "DialogForm" AndAlso frm.Visible AndAlso TypeOf head Is String Then
        Dim dialog As Object = Field(frm, "owner")
        CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = CStr(Answers.Dequeue())
        CType(Field(dialog, "openSaveButton"), Button).PerformClick()
      ElseIf frm.GetType() Is GetType(Form) AndAlso frm.Visible AndAlso TypeOf head Is String Then
        frm.Controls.OfType(Of TextBox)().First().Text = CStr(Answers.Dequeue())
        frm.DialogResult = DialogResult.OK
      ElseIf TypeOf head Is FormAction AndAlso frm.Visible AndAlso frm.GetType() Is CType(head, FormAction).FormType Then
        Dim act As Action(Of Form) = CType(Answers.Dequeue(), FormAction).Act
        ' Posted, so that the boxes the action raises are answered by later ticks.
        frm.BeginInvoke(act, frm)
      End If
    Next
  End Sub

End Module
