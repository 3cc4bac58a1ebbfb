' Hosts an Awesomium web view in a borderless window that loads a local HTML page from the Assets
' folder and gives that page's scripts a few native functions. At load, a file named on the
' command line is read into memory and passed to the page once its home document is ready. Without
' a command-line file, the program registers a file association instead. Scripts call back through
' a global winObj object, created when the native view initializes, to open files, reload, open
' web links externally and recolor the top panel. Two timers keep a clock label current and remove
' the splash images after the first tick.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Awesomium.Core

Public Class Form1


    Public Declare Function SendMessage Lib "user32.dll" Alias _
"SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean

    Dim home As String
    Dim theme As String
    Dim jbtext As String
    Public x As Integer
    Public y As Integer
    Public h As Integer
    Public w As Integer

    Sub New()

        ' WebCore can be initialized only once per process, so this check runs before
        ' InitializeComponent creates the browser control.
        If Not WebCore.IsInitialized Then
            Dim wc As WebConfig
            wc.LogLevel = LogLevel.Verbose
            WebCore.Initialize(wc)
        End If
        InitializeComponent()
        ' The session provider is created in InitializeComponent, so its cache folder beside the
        ' executable can only be set after that call.
        Me.WebSessionProvider1.DataPath = Path.Combine(Application.StartupPath, "Cache")
        ' Add any initialization after the InitializeComponent() call.
        Me.lblTitle.Text = Application.ProductName & "  " & Application.ProductVersion.Substring(0, 5)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click

        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub btnHome_Click(sender As System.Object, e As System.EventArgs) Handles btnHome.Click


        ' The home field is set only in Form1_Load, so this button depends on the load having run.
        Me.browser.Source = New Uri(Me.home)


    End Sub


    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try


        If My.Application.CommandLineArgs.Count > 0 Then
            ' Any failure in reading the file or in registering the association is swallowed
            ' below, and the load still goes on to the home page. On a failed read, jbtext stays
            ' Nothing.
            jbtext = My.Computer.FileSystem.ReadAllText(My.Application.CommandLineArgs(0))

        Else
            My.Computer.Registry.ClassesRoot.CreateSubKey(".braleria").SetValue("", "JbReader", Microsoft.Win32.RegistryValueKind.String)
            ' The quoted %l placeholder passes the opened file's path as the first argument, which
            ' the branch above reads on the next start.
            My.Computer.Registry.ClassesRoot.CreateSubKey("JbReader\shell\open\command").SetValue("", Application.ExecutablePath + " ""%l"" ", Microsoft.Win32.RegistryValueKind.String)
        End If
        Catch e1 As Exception
         End Try
        Me.home = New Uri(System.IO.Path.Combine(Application.StartupPath, "Assets/index.html")).AbsoluteUri
        ' Slashes are normalized so the StartsWith test in DocumentReady and the concatenation in
        ' AddressChanged compare and build matching strings.
        Me.home = Me.home.Replace("\", "/")
        Me.browser.Source = New Uri(Me.home)
        Me.Label1.Text = DateTime.Now.ToString("HH:mm")
        Me.Timer1.Start()
        ' Timer2 acts once, because its tick handler stops it.
        Me.Timer2.Start()



    End Sub

    Private Sub lblTitle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        ' The window has no border: a press on the title drags it, as a press on a caption would (WM_NCLBUTTONDOWN, HTCAPTION).
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' Returns the file's text, or an empty string when the dialog is cancelled or the read fails.
    ''' A read failure is only written to the console.
    ''' </summary>
    Function OpenFile()
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Using sr As StreamReader = New StreamReader(OpenFileDialog1.FileName)
                    Return sr.ReadToEnd
                End Using
            Catch e As Exception
                Console.WriteLine("The file could not be read:")
                Console.WriteLine(e.Message)
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' This handler is bound synchronously, so the calling script receives the returned string
    ''' directly.
    ''' </summary>
    Private Function OpenFileHandler(args As JSValue()) As String
        Try
            Return OpenFile().ToString()
        Catch ex As Exception
            MessageBox.Show("打开文件出现错误！" & ex.Message())
            Return 1
        End Try


    End Function
    Private Sub ReloadHandler(sender As Object, args As JavascriptMethodEventArgs)
        Try
            ' Passing True reloads while ignoring the cache.
            Me.browser.Reload(True)
        Catch ex As Exception
            MessageBox.Show("保存文件出现错误！")
        End Try

    End Sub

    Private Sub NavigateHandler(sender As Object, args As JavascriptMethodEventArgs)
        Try
            Dim target As Uri = Nothing
            ' Only absolute http, https and mailto addresses are handed to the shell, which opens
            ' them in the default browser or mail client. Anything else, such as a file path, is
            ' ignored without notice.
            If Uri.TryCreate(args.Arguments(0).ToString(), UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps OrElse target.Scheme = Uri.UriSchemeMailto) Then
                System.Diagnostics.Process.Start(args.Arguments(0).ToString())
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub browser_DocumentReady(sender As System.Object, e As Awesomium.Core.UrlEventArgs) Handles browser.DocumentReady
        Console.WriteLine(e.Url.ToString)
        ' A script named on the command line goes to the page's show function once the home page is ready.
        If jbtext IsNot Nothing AndAlso e.Url.AbsoluteUri.StartsWith(Me.home) Then browser.ExecuteJavascript("showScript(" & System.Web.HttpUtility.JavaScriptStringEncode(jbtext, True) & ")")

    End Sub

    ''' <summary>
    ''' Only cool and normal are remembered. For read, the panel stays dark (17,17,17) if the last
    ''' theme was cool, and otherwise uses 249,249,249. For example, normal followed by read gives
    ''' 249.
    ''' </summary>
    Private Sub ThemeHandler(sender As Object, args As JavascriptMethodEventArgs)
        Try
            If args.Arguments(0).ToString = "cool" Then
                theme = args.Arguments(0).ToString()
                Me.topPanel.BackColor = Color.FromArgb(17, 17, 17)
            ElseIf args.Arguments(0).ToString = "normal" Then
                theme = args.Arguments(0).ToString()
                Me.topPanel.BackColor = Color.FromArgb(243, 243, 243)
            ElseIf args.Arguments(0).ToString = "read" Then
                If theme = "cool" Then
                    Me.topPanel.BackColor = Color.FromArgb(17, 17, 17)
                Else
                    Me.topPanel.BackColor = Color.FromArgb(249, 249, 249)
                End If
            End If
        Catch

        End Try



    End Sub

    Private Sub browser_ShowContextMenu(sender As Object, e As Awesomium.Core.ContextMenuEventArgs) Handles browser.ShowContextMenu
        ' Marking the event handled suppresses the default context menu everywhere in the page.
        e.Handled = True
    End Sub

    Private Sub browser_NativeViewInitialized(sender As Object, e As Awesomium.Core.WebViewEventArgs) Handles browser.NativeViewInitialized
        Try
            ' The global object is created when the native view is ready, so that the page's
            ' scripts can reach winObj.
            Using winObj As JSObject = browser.CreateGlobalJavascriptObject("winObj")
                winObj.Bind("callOpenFile", AddressOf OpenFileHandler)
                winObj.BindAsync("callReload", AddressOf ReloadHandler)
                winObj.BindAsync("callNavigate", AddressOf NavigateHandler)
                winObj.BindAsync("callTheme", AddressOf ThemeHandler)
            End Using


        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try


    End Sub

    Private Sub browser_AddressChanged(sender As Object, e As Awesomium.Core.UrlEventArgs) Handles browser.AddressChanged

        Console.WriteLine(e.Url)

        ' Matches any address that contains this text, including one with query strings or
        ' fragments added.
        If e.Url.AbsoluteUri.IndexOf("http://app.example/bdsocial/cordova.html") >= 0 Then
            ' Sends that address back to the local home page and keeps its fragment, if it has one.
            browser.Source = New Uri(Me.home & e.Url.Fragment)
        End If

    End Sub

    Private Sub browser_ConsoleMessage(sender As Object, e As Awesomium.Core.ConsoleMessageEventArgs) Handles browser.ConsoleMessage
        Console.WriteLine(e.Message)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Me.Label1.Text = DateTime.Now.ToString("HH:mm")

    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Me.splash.Visible = False
        Me.flash.Visible = False
        ' The flash control is disposed, not just hidden, so it cannot reappear. Stopping the
        ' timer makes this tick happen only once.
        Me.flash.Dispose()
        Me.Timer2.Stop()

    End Sub
End Class
