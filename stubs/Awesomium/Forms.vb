' A stand-in for Awesomium.Windows.Forms, the renderer's Windows Forms control, which no registry
' serves. It draws nothing and runs no script: setting Source raises AddressChanged and DocumentReady,
' and InvokeJavascript is the page's one way in, calling what the program bound to a global object.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Awesomium.Core

Namespace Awesomium.Windows.Forms

    Public Class WebControl
        Inherits Control

        Private _source As Uri
        Private ReadOnly globals As New Dictionary(Of String, JSObject)

        Public Event AddressChanged(ByVal sender As Object, ByVal e As UrlEventArgs)
        Public Event DocumentReady(ByVal sender As Object, ByVal e As UrlEventArgs)
        Public Event NativeViewInitialized(ByVal sender As Object, ByVal e As WebViewEventArgs)
        Public Event ShowContextMenu(ByVal sender As Object, ByVal e As ContextMenuEventArgs)
        Public Event ConsoleMessage(ByVal sender As Object, ByVal e As ConsoleMessageEventArgs)

        Public Sub New(ByVal container As IContainer)
        End Sub

        Public Property ViewType As WebViewType

        Public Property Source As Uri
            Get
                Return _source
            End Get
            Set(ByVal value As Uri)
                _source = value
                RaiseEvent AddressChanged(Me, New UrlEventArgs(value))
                ' A handler of AddressChanged may have gone on to another address, which is then the one loaded.
                If _source Is value Then RaiseEvent DocumentReady(Me, New UrlEventArgs(value))
            End Set
        End Property

        Public Sub Reload(ByVal ignoreCache As Boolean)
            RaiseEvent DocumentReady(Me, New UrlEventArgs(_source))
        End Sub

        ''' <summary>Runs no script: writes the script that it was given to the console.</summary>
        Public Sub ExecuteJavascript(ByVal script As String)
            Console.WriteLine(script)
        End Sub

        Public Function CreateGlobalJavascriptObject(ByVal name As String) As JSObject
            If Not globals.ContainsKey(name) Then globals(name) = New JSObject()
            Return globals(name)
        End Function

        ''' <summary>Calls objectName.method(arguments) as the page's script would, and returns its result.</summary>
        Public Function InvokeJavascript(ByVal objectName As String, ByVal method As String, ByVal ParamArray arguments As JSValue()) As JSValue
            Return globals(objectName).Methods(method)(arguments)
        End Function

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RaiseEvent NativeViewInitialized(Me, New WebViewEventArgs())
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Right Then RaiseEvent ShowContextMenu(Me, New ContextMenuEventArgs())
        End Sub
    End Class

    Public Class WebSessionProvider
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DataPath As String
        Public Property Preferences As WebPreferences
        Public ReadOnly Property Views As New List(Of WebControl)
    End Class

End Namespace
