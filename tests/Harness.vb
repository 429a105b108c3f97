' Starts the program's main window on a fresh data file and answers its modal boxes.
Public Module Harness
    Public ReadOnly DataFile As String = IO.Path.Combine(Application.StartupPath, "CompanyFlag.mdb")
    ''' <summary>Captions of the modal boxes answered since the last StartProgram.</summary>
    Public ReadOnly Answered As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Func(Of Form, DialogResult))
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    ''' <summary>Starts Form1a as the program does, on a data file made from the shipped script.</summary>
    Public Function StartProgram(Optional ByVal keepData As Boolean = False) As Form1a
        CloseAll()
        If Not keepData AndAlso IO.File.Exists(DataFile) Then IO.File.Delete(DataFile)
        Answered.Clear()
        Answers.Clear()
        Dim f As New Form1a
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Lets the program handle its messages for the given time, as it does when idle.</summary>
    Public Sub Idle(ByVal milliseconds As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Public Sub CloseAll()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Dispose()
        Next
    End Sub

    ''' <summary>Queues answers for the next modal boxes, in order.</summary>
    Public Sub Answer(ByVal ParamArray results() As DialogResult)
        For Each r As DialogResult In results
            Dim result As DialogResult = r
            Answers.Enqueue(Function(box As Form) result)
        Next
        Ticker.Start()
    End Sub

    ''' <summary>Queues an action for the next modal box; it returns the answer.</summary>
    Public Sub AnswerWith(ByVal act As Func(Of Form, DialogResult))
        Answers.Enqueue(act)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If Answers.Count = 0 Then Ticker.Stop() : Return
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then
                Answered.Add(f.Text)
                Dim result As DialogResult = Answers.Dequeue()(f)
                If result <> DialogResult.None Then f.DialogResult = result
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks an item of a right-click menu as opened on the control. Opening the menu for real
    ''' blocks in Mono's popup loop, so the menu's source control is set as opening it would.
    ''' </summary>
    Public Sub RightClick(ByVal menu As ContextMenu, ByVal control As Control, ByVal item As MenuItem)
        GetType(ContextMenu).GetField("src_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(menu, control)
        item.PerformClick()
    End Sub

    ''' <summary>Answers the next file dialog as a user does: types the file name and clicks Open.</summary>
    Public Sub PickFile(ByVal path As String)
        AnswerWith(Function(box As Form)
                       ' Lets the dialog finish its thumbnails first: closing it during them stalls Mono.
                       Idle(1500)
                       For Each c As Control In AllControls(box)
                           If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                       Next
                       ClickButton(box, "Open")
                       Return DialogResult.None
                   End Function)
    End Sub

    ''' <summary>Types text into a box as keystrokes, over what is selected in it.</summary>
    Public Sub TypeInto(ByVal box As TextBox, ByVal text As String)
        Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch As Char In text
            wndProc.Invoke(box, New Object() {Message.Create(box.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>Clicks the button of a modal box whose text, less its "&amp;", is the given one.</summary>
    Public Sub ClickButton(ByVal box As Form, ByVal text As String)
        For Each c As Control In AllControls(box)
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return
        Next
    End Sub

    Public Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(AllControls(c))
        Next
        Return all
    End Function

    Public Sub Check(ByVal condition As Boolean, ByVal message As String)
        If Not condition Then Throw New Exception(message)
    End Sub

    Public Sub Same(ByVal expected As Object, ByVal actual As Object, ByVal what As String)
        If Not Object.Equals(expected, actual) Then Throw New Exception(what & ": expected <" & CStr(expected) & "> but was <" & CStr(actual) & ">")
    End Sub

    ''' <summary>A 60 by 40 picture in the temporary folder, with a name of its own.</summary>
    Public Function NewPicture() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "img" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".jpg")
        Using b As New Bitmap(60, 40)
            b.Save(path, Imaging.ImageFormat.Jpeg)
        End Using
        Return path
    End Function

    ''' <summary>Puts a stand-in for the desktop's xdg-open on the PATH; it writes down what it was handed.</summary>
    Public Function FakeOpener() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "badge-test-opener")
        IO.Directory.CreateDirectory(folder)
        Dim handed As String = IO.Path.Combine(folder, "handed.txt")
        IO.File.WriteAllText(IO.Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & handed & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(folder, "xdg-open")).WaitForExit()
        If IO.File.Exists(handed) Then IO.File.Delete(handed)
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(folder) Then Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return handed
    End Function

    Public Function Handed(ByVal record As String) As String
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not IO.File.Exists(record) AndAlso sw.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(100)
        End While
        Return If(IO.File.Exists(record), IO.File.ReadAllText(record).Trim(), "")
    End Function

    ''' <summary>Runs one SQL statement on the data file, for setting up a test's data.</summary>
    Public Sub Sql(ByVal text As String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DataFile)
            c.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(text, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal text As String) As Object
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DataFile)
            c.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(text, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>The child process of the Exit test: starts the program and clicks the named Exit.</summary>
    Public Function ExitChild(ByVal control As String) As Integer
        Dim f As Form1a = StartProgram()
        Select Case control
            Case "BtnExit" : f.BtnExit.PerformClick()
            Case "MenuExit" : f.MenuExit.PerformClick()
            Case "MenuFileExit" : f.MenuFileExit.PerformClick()
            Case Else : f.MIExit.PerformClick()
        End Select
        Console.WriteLine("still running")
        Return 3
    End Function
End Module
