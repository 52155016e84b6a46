Imports System.Reflection

''' <summary>
''' Drives the program's own windows: starts the main window as the program's start does, calls
''' their private handlers, reads their controls and answers the modal dialogs they open.
''' </summary>
Module Harness
    Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' Runs My.MyApplication.OnCreateMainForm, which makes the default instance the main form, and
    ''' shows it. The previous test's default instances are disposed first.
    ''' </summary>
    Function StartMainWindow() As SliceIO_Main
        Dim program As Assembly = GetType(SliceIO_Main).Assembly
        Dim forms As Object = MyForms()
        For Each name In {"RefreshDataExport", "SliceIO_Main"}
            forms.GetType().GetProperty(name).SetValue(forms, Nothing)
        Next
        Dim app As Object = Activator.CreateInstance(program.GetType("SliceIO.My.MyApplication"), True)
        app.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim main As SliceIO_Main = app.GetType().GetProperty("MainForm", Hidden).GetValue(app)
        main.Show()
        Return main
    End Function

    ''' <summary>My.Forms, which holds the program's default instances.</summary>
    Function MyForms() As Object
        Return GetType(SliceIO_Main).Assembly.GetType("SliceIO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>A default instance of the program, as the program's own code reaches it.</summary>
    Function DefaultForm(name As String) As Form
        Dim forms As Object = MyForms()
        Return forms.GetType().GetProperty(name).GetValue(forms)
    End Function

    ''' <summary>Calls a private method of the form with these arguments.</summary>
    Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Dim method = target.GetType().GetMethods(Hidden).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Calls an event handler with an empty EventArgs.</summary>
    Sub Click(target As Object, handler As String)
        Run(target, handler, target, EventArgs.Empty)
    End Sub

    ''' <summary>A designer control (a Friend WithEvents property) or a field of the form.</summary>
    Function Member(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Hidden).GetValue(target)
    End Function

    Function Grid(main As SliceIO_Main) As DataGridView
        Return Member(main, "ModuleInfo")
    End Function

    Function Zones(main As SliceIO_Main) As DataGridView
        Return Member(main, "DataGrid_Conso")
    End Function

    ''' <summary>Column values of one grid row, as text.</summary>
    Function RowText(grid As DataGridView, row As Integer, ParamArray columns() As Integer) As String
        Return String.Join(";", columns.Select(Function(c) CStr(grid.Rows(row).Cells(c).Value)))
    End Function

    ''' <summary>Every zone row as "name;input;output".</summary>
    Function ZoneText(main As SliceIO_Main) As String()
        Dim zone = Zones(main)
        Return Enumerable.Range(0, zone.Rows.Count).Select(Function(r) RowText(zone, r, 0, 1, 2)).ToArray()
    End Function

    ''' <summary>Focuses the named module of the catalogue and double-clicks it, as a user adds it.</summary>
    Sub DoubleClick(main As SliceIO_Main, name As String)
        Catalogue(main, name).Focused = True
        Click(main, "ListView1_DoubleClick")
    End Sub

    ''' <summary>
    ''' Starts dragging the named module from the catalogue through the list's ItemDrag handler,
    ''' lets an Escape key, posted from another thread, end the drag loop, and returns the drop that the form then receives.
    ''' </summary>
    Function Drag(main As SliceIO_Main, name As String) As DragEventArgs
        Dim list As ListView = Member(main, "ListView1")
        Dim item = Catalogue(main, name)
        item.Focused = True
        item.Selected = True
        Dim platform = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim post = platform.GetMethods(BindingFlags.NonPublic Or BindingFlags.Static).First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
        Dim keyDown = [Enum].ToObject(GetType(Control).Assembly.GetType("System.Windows.Forms.Msg"), &H100)
        Dim handle = list.Handle
        Dim dragging = True
        Dim escape As New Threading.Thread(Sub()
                                               Do While dragging
                                                   Threading.Thread.Sleep(100)
                                                   post.Invoke(Nothing, {handle, keyDown, New IntPtr(&H1B), IntPtr.Zero})
                                               Loop
                                           End Sub)
        escape.Start()
        Run(main, "ListView1_ItemDrag", list, New ItemDragEventArgs(MouseButtons.Left, item))
        dragging = False
        escape.Join()
        Return New DragEventArgs(New DataObject("System.Windows.Forms.ListViewItem", item.Index), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>The head picture's right edge, where the row of slice pictures starts.</summary>
    Function HeadRightEdge(main As SliceIO_Main) As Integer
        Dim header As PictureBox = Member(main, "PictureBoxHeader")
        Return header.Location.X + header.Width
    End Function

    Function Catalogue(main As SliceIO_Main, name As String) As ListViewItem
        Dim list As ListView = Member(main, "ListView1")
        Return list.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Split(Chr(13))(0) = name)
    End Function

    ''' <summary>
    ''' Double-clicks each named module, answering the dialogs that come with OK. Returns what those
    ''' dialogs said.
    ''' </summary>
    Function Add(main As SliceIO_Main, ParamArray names() As String) As List(Of String)
        Return Answer(Sub()
                          For Each name In names
                              DoubleClick(main, name)
                          Next
                      End Sub)
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers each modal dialog it opens, in order: a DialogResult
    ''' closes a message box or form with that result, a String is typed into a file dialog and
    ''' confirmed, a function looks at the dialog and gives the result. Dialogs past the answers
    ''' given get OK. Returns "caption: text" of each dialog.
    ''' </summary>
    Function Answer(action As Action, ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 30}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.Cast(Of Form).ToArray()
                    If Not dialog.Modal OrElse Not dialog.Visible OrElse answered.Contains(dialog) Then Continue For
                    answered.Add(dialog)
                    seen.Add(Describe(dialog))
                    Dim reply As Object = If(seen.Count <= answers.Length, answers(seen.Count - 1), DialogResult.OK)
                    If TypeOf reply Is [Delegate] Then reply = CType(reply, [Delegate]).DynamicInvoke(dialog)
                    Dim owner = TryCast(dialog.GetType().GetField("owner", Hidden)?.GetValue(dialog), FileDialog)
                    If owner IsNot Nothing AndAlso TypeOf reply Is String Then
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(owner), ComboBox).Text = reply
                        CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(owner), Button).PerformClick()
                    Else
                        dialog.DialogResult = If(TypeOf reply Is DialogResult, reply, DialogResult.Cancel)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>A message box's caption and text, or a form's title and the text of its controls.</summary>
    Function Describe(dialog As Form) As String
        Dim text = dialog.GetType().GetField("msgbox_text", Hidden)?.GetValue(dialog)
        If text Is Nothing Then text = String.Join(" | ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text))
        Return dialog.Text & ": " & text
    End Function

    Function TextOf(form As Form, control As String) As String
        Return CType(Member(form, control), Control).Text
    End Function

    ''' <summary>A path in a fresh folder of the temp directory; the file does not exist.</summary>
    Function NewFile(name As String) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "SliceIO.Tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' The text of each page of a PDF, one line per string drawn, read back with PdfReader and the
    ''' fonts' ToUnicode maps.
    ''' </summary>
    Function PdfPages(path As String) As String()
        Dim document = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.ReadOnly)
        Return document.Pages.Cast(Of PdfSharp.Pdf.PdfPage).Select(AddressOf PageText).ToArray()
    End Function

    Function PageText(page As PdfSharp.Pdf.PdfPage) As String
        Dim maps As New Dictionary(Of String, Dictionary(Of String, String))
        Dim fonts = page.Resources.Elements.GetDictionary("/Font")
        For Each name In fonts.Elements.Keys
            Dim cmap = System.Text.Encoding.ASCII.GetString(fonts.Elements.GetDictionary(name).Elements.GetDictionary("/ToUnicode").Stream.UnfilteredValue)
            maps(name) = System.Text.RegularExpressions.Regex.Matches(cmap, "<(\w{4})>\s*<\w{4}>\s*<(\w{4})>").Cast(Of System.Text.RegularExpressions.Match).
                ToDictionary(Function(m) m.Groups(1).Value, Function(m) ChrW(Convert.ToInt32(m.Groups(2).Value, 16)).ToString())
        Next
        Dim content = System.Text.Encoding.ASCII.GetString(page.Contents.CreateSingleContent().Stream.UnfilteredValue)
        Dim font = ""
        Dim result As New System.Text.StringBuilder
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(content, "(/\w+) [\d.]+ Tf|<([\w\s]*)> Tj")
            If m.Groups(1).Success Then
                font = m.Groups(1).Value
            Else
                Dim glyphs = System.Text.RegularExpressions.Regex.Replace(m.Groups(2).Value, "\s", "")
                For i = 0 To glyphs.Length - 4 Step 4
                    result.Append(maps(font)(glyphs.Substring(i, 4)))
                Next
                result.AppendLine()
            End If
        Next
        Return result.ToString()
    End Function
End Module
