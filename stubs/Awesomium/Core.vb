' A stand-in for Awesomium.Core, the Chromium-based renderer's core, which no registry serves:
' it holds the values that the reader sets and carries the page's calls to the bound handlers.
Namespace Awesomium.Core

    Public Enum LogLevel
        Verbose
    End Enum

    Public Enum WebViewType
        Offscreen
    End Enum

    Public Structure WebConfig
        Public Property LogLevel As LogLevel
    End Structure

    Public NotInheritable Class WebCore
        Public Shared ReadOnly Property IsInitialized As Boolean
            Get
                Return config.HasValue
            End Get
        End Property

        Private Shared config As WebConfig?

        ''' <summary>
        ''' Only stores the configuration, so IsInitialized turns true; the real WebCore.Initialize
        ''' also starts the renderer's core.
        ''' </summary>
        Public Shared Sub Initialize(ByVal config As WebConfig)
            WebCore.config = config
        End Sub
    End Class

    Public Class WebPreferences
        Public Sub New(ByVal defaults As Boolean)
        End Sub

        Public Property FileAccessFromFileURL As Boolean
        Public Property UniversalAccessFromFileURL As Boolean
    End Class

    ''' <summary>A value crossing between the page and the program; here it carries a string.</summary>
    Public Structure JSValue
        Private ReadOnly text As String

        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub

        Public Shared Widening Operator CType(ByVal text As String) As JSValue
            Return New JSValue(text)
        End Operator

        Public Overrides Function ToString() As String
            Return text
        End Function
    End Structure

    Public Delegate Function JavascriptMethodHandler(ByVal arguments As JSValue()) As JSValue
    Public Delegate Sub JavascriptAsyncMethodEventHandler(ByVal sender As Object, ByVal e As JavascriptMethodEventArgs)

    ''' <summary>A global object of the page. Its bindings belong to the view, so disposing it keeps them.</summary>
    Public Class JSObject
        Implements IDisposable

        Friend ReadOnly Methods As New Dictionary(Of String, JavascriptMethodHandler)

        Public Sub Bind(ByVal name As String, ByVal handler As JavascriptMethodHandler)
            Methods(name) = handler
        End Sub

        Public Sub BindAsync(ByVal name As String, ByVal handler As JavascriptAsyncMethodEventHandler)
            ' The page's call runs the handler at once on the caller's thread and gets Nothing
            ' back, so a caller here waits for an async handler to finish.
            Methods(name) = Function(arguments)
                                handler(Me, New JavascriptMethodEventArgs(arguments))
                                Return Nothing
                            End Function
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class JavascriptMethodEventArgs
        Inherits EventArgs

        Public Sub New(ByVal arguments As JSValue())
            Me.Arguments = arguments
        End Sub

        Public ReadOnly Property Arguments As JSValue()
    End Class

    Public Class UrlEventArgs
        Inherits EventArgs

        Public Sub New(ByVal url As Uri)
            Me.Url = url
        End Sub

        Public ReadOnly Property Url As Uri
    End Class

    Public Class WebViewEventArgs
        Inherits EventArgs
    End Class

    Public Class ContextMenuEventArgs
        Inherits EventArgs

        Public Property Handled As Boolean
    End Class

    Public Class ConsoleMessageEventArgs
        Inherits EventArgs

        Public ReadOnly Property Message As String
    End Class

End Namespace
