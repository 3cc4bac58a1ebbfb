Imports System.IO
Imports System.Reflection
Imports Awesomium.Core
Imports Awesomium.Windows.Forms

''' <summary>Each job of the reader window, through Form1 as the program shows it.</summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own Form1 and Dispose
    ''' closes it afterwards.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly browser As WebControl

    Public Sub New()
        form.Show()
        Application.DoEvents()
        ' Single throws unless exactly one WebControl sits in mainPanel, so every test relies on
        ' the form having placed its browser there.
        browser = form.mainPanel.Controls.OfType(Of WebControl)().Single()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' A handler bound through BindAsync returns Nothing, which becomes a default JSValue whose
    ''' ToString gives Nothing, so such calls are made only for their effects.
    ''' </summary>
    Private Function Page(method As String, ParamArray arguments As JSValue()) As String
        Return browser.InvokeJavascript("winObj", method, arguments).ToString()
    End Function

    Private Shared Sub Raise(control As Control, handler As String, e As EventArgs)
        ' Calls the protected On… method of Control by reflection, so the control raises its
        ' events as if the user had acted.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Pumps the message loop on the test thread so Windows Forms timers and dialogs run; on
    ''' timeout it returns quietly and the assertions that follow report the failure.
    ''' </summary>
    Private Shared Sub PumpUntil(done As Func(Of Boolean), seconds As Integer)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub StartShowsTitleClockAndHomePage()
        Assert.Equal("壹剧本", GetType(Form1).Assembly.GetCustomAttribute(Of AssemblyProductAttribute)().Product)
        Assert.Equal(Application.ProductName & "  " & Application.ProductVersion.Substring(0, 5), form.lblTitle.Text)
        Assert.Matches("^\d\d:\d\d$", form.Label1.Text)
        Dim home = New Uri(Path.Combine(Application.StartupPath, "Assets", "index.html"))
        Assert.Equal(home, browser.Source)
        Assert.StartsWith("file:///", browser.Source.AbsoluteUri)
        ' showScript(text) is the page function that later receives an opened file's text.
        Assert.Contains("function showScript(text)", File.ReadAllText(home.LocalPath))
    End Sub

    <Fact>
    Public Sub TimersHideTheSplashAndSetTheClock()
        Assert.True(form.splash.Visible)
        PumpUntil(Function() Not form.splash.Visible, 6)
        Assert.False(form.splash.Visible)
        ' By the time the splash hides, flash must already be disposed.
        Assert.True(form.flash.IsDisposed)
        form.Label1.Text = ""
        ' Clearing the label and shortening the interval to 10 ms makes the next tick, not the
        ' form's start, the thing that writes the clock.
        form.Timer1.Interval = 10
        PumpUntil(Function() form.Label1.Text <> "", 3)
        Assert.Equal(DateTime.Now.ToString("HH:mm"), form.Label1.Text)
    End Sub

    <Fact>
    Public Sub StartWithoutAFileRegistersTheTypeAndHandsThePageNothing()
        ' False keeps the call quiet when the key is missing; deleting both keys forces the form
        ' to write them again on its start.
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(".braleria", False)
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("JbReader", False)
        Dim written As New StringWriter()
        Dim out = Console.Out
        ' The stub's ExecuteJavascript writes scripts to the console, so the captured text shows
        ' whether any showScript call reached the page.
        Console.SetOut(written)
        Using started As New Form1()
            started.Show()
        End Using
        Console.SetOut(out)
        Assert.EndsWith("Assets/index.html", written.ToString().Trim())
        Assert.DoesNotContain("showScript(", written.ToString())
        Assert.Equal("JbReader", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".braleria").GetValue(""))
        ' The open command is the executable's path, then "%l" in quotes, then a trailing space.
        Assert.Equal(Application.ExecutablePath & " ""%l"" ", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("JbReader\shell\open\command").GetValue(""))
    End Sub

    <Fact>
    Public Sub StartWithAFileHandsItsTextToThePageOnceItIsReady()
        ' GetTempFileName creates an empty file, and the appended extension yields a new path that
        ' the next line fills.
        Dim script = Path.GetTempFileName() & ".braleria"
        File.WriteAllText(script, "第一幕 ""开场""" & vbLf & "甲：你好")
        ' The program runs as a separate process under mono with the file as its argument, and its
        ' standard output is read as UTF-8.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "BraleriaJbReader.exe") & """ """ & script & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        start.EnvironmentVariables("LANG") = "C.UTF-8"
        Dim lines As New Concurrent.ConcurrentQueue(Of String)
        Using reader = Process.Start(start)
            ' Output arrives on another thread, hence the concurrent queue; the end of the stream
            ' shows up as a Nothing line, which the filters skip.
            AddHandler reader.OutputDataReceived, Sub(sender, e) lines.Enqueue(e.Data)
            reader.BeginOutputReadLine()
            PumpUntil(Function() lines.Any(Function(line) line IsNot Nothing AndAlso line.StartsWith("showScript(")), 20)
            reader.Kill()
        End Using
        Dim shown = lines.ToList().FindIndex(Function(line) line IsNot Nothing AndAlso line.StartsWith("showScript("))
        ' Quotes become \" and the line feed becomes \n, so the text 第一幕 "开场", a line feed and
        ' 甲：你好 arrives as one JavaScript string literal.
        Assert.Equal("showScript(""第一幕 \""开场\""\n甲：你好"")", lines(shown))
        ' The line just before the call is the home address, so the text is handed over only after
        ' the page has loaded.
        Assert.EndsWith("Assets/index.html", lines(shown - 1))
    End Sub

    <Fact>
    Public Sub OpenFileReturnsTheChosenTextOrNothing()
        Dim script = Path.GetTempFileName() & ".braleria"
        File.WriteAllText(script, "第一幕" & vbLf & "甲：你好")
        form.OpenFileDialog1.FileName = script
        Assert.Equal("第一幕" & vbLf & "甲：你好", AnswerDialog(Function(dialog) dialog.AcceptButton))
        Assert.Equal("", AnswerDialog(Function(dialog) dialog.CancelButton))
        Assert.Contains("*.braleria", form.OpenFileDialog1.Filter)
    End Sub

    ''' <summary>Calls winObj.callOpenFile() and presses a button of the dialog once it shows.</summary>
    Private Function AnswerDialog(button As Func(Of Form, IButtonControl)) As String
        ' A Windows Forms timer still ticks inside the dialog's modal loop; it stops before
        ' clicking so the button is pressed only once.
        Using answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                                        If dialog IsNot Nothing Then answer.Stop() : button(dialog).PerformClick()
                                    End Sub
            answer.Start()
            ' This call blocks inside the open dialog until the timer presses a button.
            Return Page("callOpenFile")
        End Using
    End Function

    <Fact>
    Public Sub ReloadLoadsThePageAgain()
        Dim ready As Uri = Nothing
        AddHandler browser.DocumentReady, Sub(sender, e) ready = e.Url
        ' The stub's Reload raises DocumentReady with the current Source, which the handler
        ' captures.
        Page("callReload")
        Assert.Equal(browser.Source, ready)
    End Sub

    <Fact>
    Public Sub NavigateHandsWebAndMailAddressesToTheSystem()
        ' Mono looks the address that Process.Start is given up as a program on the PATH first: a
        ' recorder put there under each address writes down the ones that were started.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim opened = Path.Combine(folder, "opened")
        Dim addresses = {"https://example.org/a", "mailto:reader@example.org", "file:///etc/hosts", "javascript:alert(1)"}
        For Each address In addresses
            Dim recorder = Path.Combine(folder, address.Replace("//", "/"))
            Directory.CreateDirectory(Path.GetDirectoryName(recorder))
            File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo '" & address & "' >> " & opened & vbLf)
            Process.Start("chmod", "+x '" & recorder & "'").WaitForExit()
        Next
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        For Each address In addresses
            Page("callNavigate", address)
        Next
        PumpUntil(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length >= 2, 5)
        ' The extra wait gives a wrongly started file: or javascript: address time to be recorded
        ' too.
        Threading.Thread.Sleep(300)
        ' Only the web and mail addresses may be started; sorting removes the order in which the
        ' recorders finished, and "https…" sorts before "mailto…", matching Take(2).
        Assert.Equal(addresses.Take(2), File.ReadAllLines(opened).OrderBy(Function(line) line))
    End Sub

    <Fact>
    Public Sub ThemeColoursTheTopBar()
        Dim bar = Function() form.topPanel.BackColor.ToArgb()
        ' The bar colour for "read" and "sepia" depends on the previous theme: after "cool" it
        ' stays at 17, after "normal" it becomes 249.
        Page("callTheme", "cool")
        Assert.Equal(Color.FromArgb(17, 17, 17).ToArgb(), bar())
        Page("callTheme", "read")
        Assert.Equal(Color.FromArgb(17, 17, 17).ToArgb(), bar())
        Page("callTheme", "normal")
        Assert.Equal(Color.FromArgb(243, 243, 243).ToArgb(), bar())
        Page("callTheme", "read")
        Assert.Equal(Color.FromArgb(249, 249, 249).ToArgb(), bar())
        Page("callTheme", "sepia")
        Assert.Equal(Color.FromArgb(249, 249, 249).ToArgb(), bar())
    End Sub

    <Fact>
    Public Sub RefreshIconGoesHome()
        Dim home = browser.Source
        ' Moving away first ensures the button has to set the home page again for the check to
        ' pass.
        browser.Source = New Uri("about:blank")
        Raise(form.btnHome, "OnClick", EventArgs.Empty)
        Assert.Equal(home, browser.Source)
    End Sub

    <Fact>
    Public Sub WindowButtonsMinimizeAndClose()
        form.btnMin.PerformClick()
        PumpUntil(Function() form.WindowState = FormWindowState.Minimized, 3)
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        ' Closing disposes the form, and the later Dispose of the test class calls Dispose on it a
        ' second time, which Form allows.
        form.btnClose.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub PressOnTheTitleDragsThroughUser32()
        Raise(form.lblTitle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' The press must load a native user32 library into the process, which the Linux memory map
        ' of the process then lists.
        Assert.Contains("libuser32.dll.so", File.ReadAllText("/proc/self/maps"))
    End Sub

    <Fact>
    Public Sub CordovaAddressGoesToTheHomePageWithItsFragment()
        Dim home = browser.Source.AbsoluteUri
        ' The stub's Source setter raises AddressChanged, where the form replaces a
        ' bdsocial/cordova.html address with the home page and keeps any fragment, so "#/read/7"
        ' ends up on home.
        browser.Source = New Uri("http://app.example/bdsocial/cordova.html#/read/7")
        Assert.Equal(home & "#/read/7", browser.Source.AbsoluteUri)
        browser.Source = New Uri("http://app.example/bdsocial/cordova.html")
        Assert.Equal(home, browser.Source.AbsoluteUri)
    End Sub

    <Fact>
    Public Sub ContextMenuIsSuppressed()
        Dim menu As ContextMenuEventArgs = Nothing
        ' This handler is added after the form's own handler, and the handlers run in that order,
        ' so it sees Handled as the form left it.
        AddHandler browser.ShowContextMenu, Sub(sender, e) menu = e
        Raise(browser, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.True(menu.Handled)
    End Sub
End Class
