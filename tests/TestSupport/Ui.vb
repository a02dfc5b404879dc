Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one STA thread that keeps a message loop, as the program's own UI thread
''' does, and closes the modal dialogs a path shows: message boxes (answered as the test says),
''' file dialogs (given the file name the test says), print previews and print dialogs.
''' </summary>
Public NotInheritable Class Ui
    Private Shared _thread As Thread
    Private Shared _ctx As SynchronizationContext
    Private Shared ReadOnly _ready As New ManualResetEvent(False)

    ''' <summary>Texts of the message boxes closed since the last Reset, in order.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>Titles of the other dialogs closed (previews, file and print dialogs).</summary>
    Public Shared ReadOnly Dialogs As New List(Of String)
    ''' <summary>Pages each print preview produced, in order.</summary>
    Public Shared ReadOnly PreviewPages As New List(Of Integer)
    ''' <summary>Answers for the next message boxes, in order; after them, Answer.</summary>
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    Public Shared Answer As DialogResult = DialogResult.OK
    ''' <summary>How print and page setup dialogs are closed (OK prints on the default printer).</summary>
    Public Shared PrintAnswer As DialogResult = DialogResult.Cancel
    ''' <summary>File names for the next file dialogs, in order (Nothing cancels).</summary>
    Public Shared ReadOnly Files As New Queue(Of String)

    Private Shared WithEvents _timer As System.Windows.Forms.Timer

    Private Shared Sub Start()
        If _thread IsNot Nothing Then Return
        _thread = New Thread(AddressOf Loop_)
        _thread.SetApartmentState(ApartmentState.STA)
        _thread.IsBackground = True
        _thread.Start()
        _ready.WaitOne()
    End Sub

    Private Shared Sub Loop_()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
        Application.EnableVisualStyles()
        Dim host As New Form With {.ShowInTaskbar = False, .Opacity = 0}
        AddHandler host.Load, Sub()
                                  _ctx = SynchronizationContext.Current
                                  _timer = New System.Windows.Forms.Timer With {.Interval = 150}
                                  _timer.Start()
                                  _ready.Set()
                              End Sub
        Application.Run(host)
    End Sub

    ''' <summary>Runs the action on the UI thread and waits; an exception is thrown again here.</summary>
    Public Shared Sub Run(action As Action)
        Start()
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        _ctx.Post(Sub()
                      Try
                          action()
                      Catch ex As Exception
                          err = ex
                      Finally
                          done.Set()
                      End Try
                  End Sub, Nothing)
        If Not done.WaitOne(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("UI action did not end")
        If err IsNot Nothing Then Throw New Exception("UI action failed: " & err.Message, err)
    End Sub

    Public Shared Function Run(Of T)(f As Func(Of T)) As T
        Dim r As T
        Run(Sub() r = f())
        Return r
    End Function

    ''' <summary>Forgets what was closed and queued before.</summary>
    Public Shared Sub Reset()
        Messages.Clear() : Dialogs.Clear() : PreviewPages.Clear() : Answers.Clear() : Files.Clear()
        Answer = DialogResult.OK : PrintAnswer = DialogResult.Cancel
    End Sub

    ''' <summary>Lets the UI thread handle what is queued (Load events, timers).</summary>
    Public Shared Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' The program's default instance of a form (My.Forms), created as the program creates it, shown
    ''' and its Load run. Call inside Run.
    ''' </summary>
    Public Shared Function Show(Of T As Form)() As T
        Dim f = DefaultInstance(Of T)()
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>Reset, then Show(Of T) with act (the program's New, say) done on it. Call inside Run.</summary>
    Public Shared Function Fresh(Of T As Form)(Optional act As Action(Of T) = Nothing) As T
        Reset()
        Dim f = Show(Of T)()
        If act IsNot Nothing Then act(f)
        Return f
    End Function

    ''' <summary>
    ''' Hands the next modal dialog of type T that shows to act (a timer watches for it): call before
    ''' the click that shows it. Returns the timer.
    ''' </summary>
    Public Shared Function WhenShown(Of T As Form)(act As Action(Of T)) As System.Windows.Forms.Timer
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                If d Is Nothing Then Return
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>
    ''' Runs click; the modal dialog of type T it shows goes to act, then to close. False where none
    ''' showed; an exception of act is thrown again here.
    ''' </summary>
    Public Shared Function Shows(Of T As Form)(click As Action, act As Action(Of T), close As Action(Of T)) As Boolean
        Dim shown As Boolean, err As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim tm = WhenShown(Of T)(Sub(d)
                                     shown = True
                                     Try
                                         act(d)
                                     Catch ex As Exception
                                         err = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                     Finally
                                         close(d)
                                     End Try
                                 End Sub)
        click()
        tm.Dispose()
        If err IsNot Nothing Then err.Throw()
        Return shown
    End Function

    Private Shared ReadOnly WndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>
    ''' Types text into a control as the keyboard does: each character's key down, the character and
    ''' key up go through the control's message handling, pre-processing included. Call inside Run.
    ''' </summary>
    Public Shared Sub Type(c As Control, text As String)
        c.Focus()
        For Each ch In text
            Dim vk = If(Char.IsLetterOrDigit(ch), AscW(Char.ToUpperInvariant(ch)), If(ch = ","c, Keys.Oemcomma, If(ch = "."c, Keys.OemPeriod, If(ch = "-"c, Keys.OemMinus, If(ch = " "c, Keys.Space, 0)))))
            Send(c, &H100, vk) : Send(c, &H102, AscW(ch)) : Send(c, &H101, vk)
        Next
        Pump()
    End Sub

    ''' <summary>Presses one key (Tab, Enter, Back ...) on the control, as Type does. Call inside Run.</summary>
    Public Shared Sub Press(c As Control, key As Keys)
        Send(c, &H100, key)
        If key = Keys.Enter OrElse key = Keys.Back Then Send(c, &H102, key)
        Send(c, &H101, key)
        Pump()
    End Sub

    ''' <summary>A left mouse click at (x, y) of the control, through its own message handling. Call inside Run.</summary>
    Public Shared Sub Click(c As Control, x As Integer, y As Integer)
        For Each m In {&H201, &H202}
            WndProc.Invoke(c, {Message.Create(c.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(y << 16 Or x))})
        Next
        Pump()
    End Sub

    Private Shared Sub Send(c As Control, msg As Integer, w As Integer)
        Dim m = Message.Create(c.Handle, msg, New IntPtr(w), IntPtr.Zero)
        If c.PreProcessMessage(m) Then Return
        WndProc.Invoke(c, {m})
    End Sub

    ''' <summary>A path below the user's application data folder (~/.config), where the programs write.</summary>
    Public Shared Function AppData(ParamArray names As String()) As String
        Return IO.Path.Combine({Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)}.Concat(names).ToArray())
    End Function

    ''' <summary>
    ''' Puts files shipped beside the tests into a program's data folder, as the program's first start
    ''' copies them from its own folder (under the test host that is the host's). With replace False a
    ''' file already there stays, as the program's own copy leaves it.
    ''' </summary>
    Public Shared Sub Seed(folder As String, replace As Boolean, ParamArray names As String())
        IO.Directory.CreateDirectory(folder)
        For Each n In names
            Dim ziel = IO.Path.Combine(folder, n)
            If replace OrElse Not IO.File.Exists(ziel) Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, n), ziel, True)
        Next
    End Sub

    ''' <summary>Deletes the file if it is there and returns its path (for a file a job is to write).</summary>
    Public Shared Function Deleted(file As String) As String
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Return file
    End Function

    ''' <summary>
    ''' A file, not yet there, in the tests' own small folder (suite-tests in the temp folder): Mono's
    ''' file dialog is slow on a big one.
    ''' </summary>
    Public Shared Function TestFile(name As String) As String
        Return Deleted(IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "suite-tests")).FullName, name))
    End Function

    ''' <summary>The grid of an .xls file a job wrote, read back. Call inside Run.</summary>
    Public Shared Function ReadExcel(file As String) As C1.Win.C1FlexGrid.C1FlexGrid
        Dim back As New C1.Win.C1FlexGrid.C1FlexGrid()
        back.LoadExcel(file, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        Return back
    End Function

    ''' <summary>The pixel width of each image in a PDF a job wrote, in the order they stand in the file.</summary>
    Public Shared Function PdfImageWidths(file As String) As Integer()
        Return Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(file), "/Width (\d+)").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) CInt(m.Groups(1).Value)).ToArray()
    End Function

    Public Shared Function DefaultInstance(Of T As Form)() As T
        Dim asm = GetType(T).Assembly
        Dim myProject = asm.GetTypes().First(Function(x) x.Name = "MyProject" AndAlso x.Namespace IsNot Nothing AndAlso x.Namespace.EndsWith("My"))
        Dim forms = myProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    Private Shared Sub _timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            Dim name = f.GetType().FullName
            If name.Contains("MessageBox") Then
                Messages.Add(TextOf(f))
                Dim wanted = If(Answers.Count > 0, Answers.Dequeue(), Answer)
                Dim buttons = AllControls(f).OfType(Of Button)().Select(Function(b) b.Text.Replace("&", "")).ToList()
                If wanted = DialogResult.OK AndAlso Not buttons.Contains("OK") AndAlso (buttons.Contains("Yes") OrElse buttons.Contains("Ja")) Then wanted = DialogResult.Yes
                f.DialogResult = wanted
            ElseIf TypeOf f Is PrintPreviewDialog Then
                Dim doc = CType(f, PrintPreviewDialog).Document
                Dialogs.Add(f.Text)
                PreviewPages.Add(CountPages(doc))
                f.Close()
            ElseIf AllControls(f).Any(Function(c) c.GetType().Name = "MWFFileView") Then
                Dialogs.Add(f.Text)
                AnswerFileDialog(f)
            ElseIf name.Contains("DialogForm") Then
                ' print, page setup and other common dialogs
                Dialogs.Add(f.Text)
                f.DialogResult = PrintAnswer
            End If
        Next
    End Sub

    Private Shared Function TextOf(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Return String.Join(" ", AllControls(f).OfType(Of Label)().Select(Function(l) l.Text))
    End Function

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In AllControls(x)
                Yield y
            Next
        Next
    End Function

    Private Shared Sub AnswerFileDialog(f As Form)
        Dim file = If(Files.Count > 0, Files.Dequeue(), Nothing)
        If file Is Nothing Then
            f.DialogResult = DialogResult.Cancel
            Return
        End If
        Dim box = AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
        Dim ok = AllControls(f).OfType(Of Button)().First(Function(b) {"Open", "Save", "Öffnen", "Speichern"}.Contains(b.Text.Replace("&", "")))
        box.Text = file
        ' clicked after this tick: a message box the dialog shows then (a missing folder, say) is closed by the next tick
        f.BeginInvoke(New Action(AddressOf ok.PerformClick))
    End Sub

    ''' <summary>
    ''' Runs click; the print preview dialog it shows has its printer button (the first button of
    ''' Mono's tool bar) pressed as it shows. Call inside Run.
    ''' </summary>
    Public Shared Sub PrintFromPreview(dlg As PrintPreviewDialog, click As Action)
        Dim press As EventHandler = Sub()
                                        Dim bar = dlg.Controls.OfType(Of ToolBar)().Single()
                                        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                                    End Sub
        AddHandler dlg.Shown, press
        click()
        RemoveHandler dlg.Shown, press
    End Sub

    ''' <summary>Pages a document gives, through a preview controller.</summary>
    Public Shared Function CountPages(doc As PrintDocument) As Integer
        Return PageSizes(doc).Length
    End Function

    ''' <summary>The size of each page a document gives, through a preview controller (as a preview shows it).</summary>
    Public Shared Function PageSizes(doc As PrintDocument) As Drawing.Size()
        If doc Is Nothing Then Return {}
        Dim old = doc.PrintController
        Dim pc As New PreviewPrintController()
        doc.PrintController = pc
        Try
            doc.Print()
            Return pc.GetPreviewPageInfo().Select(Function(p) p.Image.Size).ToArray()
        Finally
            doc.PrintController = old
        End Try
    End Function

    ''' <summary>
    ''' The text (PdfText) of a PDF that the default printer (stubs/printer.sh: cups-pdf, into ~/PDF)
    ''' wrote since the time given and that holds the text looked for; waits up to 60 s for it, else
    ''' gives "". The queue may be shared: every PDF written since is read. pdf is given its path.
    ''' </summary>
    Public Shared Function Printed(since As Date, text As String, Optional ByRef pdf As String = Nothing) As String
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim bis = Date.Now.AddSeconds(60)
        Do
            For Each file In If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "*.pdf"), {})
                If IO.File.GetLastWriteTime(file) < since Then Continue For
                Dim t = PdfText(file)
                If t.Contains(text) Then pdf = file : Return t
            Next
            If Date.Now > bis Then Return ""
            Thread.Sleep(500)
        Loop
    End Function

    ''' <summary>
    ''' The text a printed PDF shows: the strings of the text operators (Tj, TJ) in its compressed
    ''' streams, one line per operator. The printer's PDF keeps the Windows-1252 codes of the text.
    ''' </summary>
    Private Shared Function PdfText(file As String) As String
        Dim data = IO.File.ReadAllBytes(file)
        Dim latin = Text.Encoding.GetEncoding(28591)
        Dim sb As New Text.StringBuilder
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(latin.GetString(data), "stream\r?\n")
            Dim start = m.Index + m.Length + 2 ' after the zlib header
            Dim t As String
            Try
                Using r As New IO.StreamReader(New IO.Compression.DeflateStream(New IO.MemoryStream(data, start, data.Length - start), IO.Compression.CompressionMode.Decompress), latin)
                    t = r.ReadToEnd()
                End Using
            Catch
                Continue For
            End Try
            For Each op As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(t, "\[(.*?)\]\s*TJ|\((?:\\.|[^\\)])*\)\s*Tj")
                For Each str As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(op.Value, "\(((?:\\.|[^\\)])*)\)")
                    sb.Append(Text.RegularExpressions.Regex.Replace(str.Groups(1).Value, "\\([0-7]{1,3}|.)", Function(e) If(Char.IsDigit(e.Groups(1).Value(0)), ChrW(Convert.ToInt32(e.Groups(1).Value, 8)).ToString(), e.Groups(1).Value)))
                Next
                sb.AppendLine()
            Next
        Next
        Return Text.Encoding.GetEncoding(1252).GetString(latin.GetBytes(sb.ToString()))
    End Function
End Class
