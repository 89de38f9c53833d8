Imports System.Threading

''' <summary>
''' Runs the program's forms the way it does itself: on one UI thread, with the default instances
''' of My.Forms, in a user settings folder of the test's own (XDG_DATA_HOME) that holds the files
''' Save_AppData would copy, so that no first-start message box waits for a person.
''' </summary>
Friend Module Program
    Private ReadOnly queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Public ReadOnly ExeDir As String = Path.GetDirectoryName(GetType(frmMainMenu).Assembly.Location)
    Public SettingsDir As String

    Public ReadOnly Property Forms As PL2260B_Plus.My.MyProject.MyForms
        Get
            Return PL2260B_Plus.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs action on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub OnUi(ByVal action As Action)
        Start()
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            queue.Add(Sub()
                          Try
                              action()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function OnUi(Of T)(ByVal fn As Func(Of T)) As T
        Dim result As T
        OnUi(Sub() result = fn())
        Return result
    End Function

    Private Sub Start()
        SyncLock queue
            If uiThread IsNot Nothing Then Exit Sub
            Dim home As String = Path.Combine(Path.GetTempPath(), "pl2260-tests-" & Process.GetCurrentProcess().Id)
            SettingsDir = Path.Combine(home, "PL2260+")
            Directory.CreateDirectory(SettingsDir)
            For Each name In {"LPT_Ports.txt", "IOExtensions.csv", "Digelec804-5IOExtns.csv", "M1866IOExtns.csv",
                              "M1890AIOExtns.csv", "Settings1.txt", "Settings2.txt", "LogDev-XPRO1IOExtns.csv", "Stag3000IOExtns.csv"}
                File.Copy(Path.Combine(ExeDir, name), Path.Combine(SettingsDir, name), True)
            Next
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
            Directory.SetCurrentDirectory(ExeDir)
            uiThread = New Thread(Sub()
                                      For Each work In queue.GetConsumingEnumerable()
                                          work()
                                      Next
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread and answers each modal box it shows (a message box, myMsgBox)
    ''' with the next of answers, a button caption ("OK" once they run out), or "caption:text" to type
    ''' text into its box first (a file dialog's name, an input box). With handler, a modal form that
    ''' is not a message box is handed to it instead, once, and not noted. Returns the boxes shown.
    ''' </summary>
    Public Function Answering(ByVal answers As String(), ByVal action As Action, Optional ByVal handler As Action(Of Form) = Nothing) As ShownBoxes
        Dim shown As New ShownBoxes
        Dim answered As New HashSet(Of Form)
        OnUi(Sub()
                 Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                 AddHandler t.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If f.Visible AndAlso f.Modal AndAlso answered.Add(f) Then
                                                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                If text Is Nothing AndAlso handler IsNot Nothing Then handler(f) : Continue For
                                                shown.Captions.Add(f.Text)
                                                shown.Add(If(text IsNot Nothing, CStr(text.GetValue(f)), String.Join(" ", AllControls(f).Select(Function(c) c.Text))))
                                                Dim answer = If(shown.Count <= answers.Length, answers(shown.Count - 1), "OK")
                                                If answer.Contains(":") Then
                                                    ' "Save:/tmp/x.bin" types the text into the box (a file name, an input) first.
                                                    Dim box = AllControls(f).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                                                    If box Is Nothing Then box = AllControls(f).FirstOrDefault(Function(c) TypeOf c Is TextBox)
                                                    If box IsNot Nothing Then box.Text = answer.Substring(answer.IndexOf(":"c) + 1)
                                                    answer = answer.Substring(0, answer.IndexOf(":"c))
                                                End If
                                                Dim button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
                                                If button IsNot Nothing Then button.PerformClick() Else f.Close()
                                            End If
                                        Next
                                    End Sub
                 t.Start()
                 Try
                     action()
                 Finally
                     t.Stop()
                     t.Dispose()
                 End Try
             End Sub)
        Return shown
    End Function

    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Types key into control as the keyboard would (its KeyPress handlers run).</summary>
    Public Sub Press(ByVal c As Control, ByVal key As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>Types key into control as the keyboard does (WM_CHAR), then lets the messages it
    ''' posted run.</summary>
    Public Sub Type(ByVal c As Control, ByVal key As Char)
        Dim m = Message.Create(c.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)
        c.GetType().GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {m})
        Application.DoEvents()
    End Sub

    ''' <summary>Raises an event of control as the user would (e.g. "OnClick", "OnDoubleClick"), with
    ''' its event args e (EventArgs.Empty when none are given).</summary>
    Public Sub Raise(ByVal c As Control, ByVal onEvent As String, Optional ByVal e As EventArgs = Nothing)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>size bytes of (i * seed) Mod 251, zeros included.</summary>
    Public Function Pattern(ByVal size As Integer, ByVal seed As Integer) As Byte()
        Return Enumerable.Range(0, size).Select(Function(i) CByte((i * seed) Mod 251)).ToArray()
    End Function

    ''' <summary>Writes data to a file and loads it with the main menu's Load File (the same file,
    ''' the IO format as set), answering its boxes with answers; returns the boxes shown.</summary>
    Public Function LoadFile(ByVal data As Byte(), ParamArray answers As String()) As ShownBoxes
        Dim name = Path.Combine(SettingsDir, "load" & data.Length & ".bin")
        File.WriteAllBytes(name, data)
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkSameFile.Checked = True
                 f.txtDataFile.Text = name
             End Sub)
        Return Answering(answers, Sub() f.btnLoadFile.PerformClick())
    End Function

    ''' <summary>Shows the main menu as the program starts it, once.</summary>
    Public Function MainMenu() As frmMainMenu
        Return OnUi(Function()
                        Dim f = Forms.frmMainMenu
                        If Not f.Visible Then f.Show() : Application.DoEvents()
                        Return f
                    End Function)
    End Function
End Module

''' <summary>The boxes Answering noted: the text of each in turn, and its caption alongside.</summary>
Public Class ShownBoxes
    Inherits List(Of String)
    Public ReadOnly Captions As New List(Of String)

    ''' <summary>"caption: text" of each box, one a line.</summary>
    Public Function Lines() As String
        Return String.Join(vbLf, Captions.Select(Function(c, i) c & ": " & Me(i)))
    End Function
End Class
