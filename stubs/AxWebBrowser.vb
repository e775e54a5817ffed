' Stand-in for Internet Explorer's WebBrowser ActiveX control (AxSHDocVw and SHDocVw), a renderer
' that can't be had here. It renders no page: it shows the address it is at, keeps the history,
' finishes each load about a second later on the UI thread and raises the events Form1 handles.
' It has no printer either: ExecWB writes the command to standard output.
Namespace SHDocVw
    Public Enum OLECMDID
        OLECMDID_PRINT
        OLECMDID_PRINTPREVIEW
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_PROMPTUSER
    End Enum
End Namespace

Namespace AxSHDocVw
    Public Class DWebBrowserEvents2_NavigateComplete2Event
    End Class

    Public Delegate Sub DWebBrowserEvents2_NavigateComplete2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)

    ''' <summary>A pop-up: the handler sets ppDisp to the browser that is to show it.</summary>
    Public Class DWebBrowserEvents2_NewWindow2Event
        Public ppDisp As Object
    End Class

    Public Delegate Sub DWebBrowserEvents2_NewWindow2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow2Event)

    Public Class AxWebBrowser
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize

        Public Event NavigateComplete2 As DWebBrowserEvents2_NavigateComplete2EventHandler
        Public Event DownloadComplete As EventHandler
        ' Runs no page scripts, so it raises no pop-ups of its own.
        Public Event NewWindow2 As DWebBrowserEvents2_NewWindow2EventHandler

        Private ReadOnly history As New List(Of String)
        Private current As Integer = -1
        Private pendingUrl As String
        ' The history entry being loaded again, or -1 for a new address.
        Private pendingIndex As Integer
        Private WithEvents loader As New Timer With {.Interval = 1000}

        Public Sub New()
            BackColor = System.Drawing.Color.White
        End Sub

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Busy As Boolean
            Get
                Return loader.Enabled
            End Get
        End Property

        Public ReadOnly Property LocationURL As String
            Get
                Return Text
            End Get
        End Property

        ' No page is rendered, so its name is its address.
        Public ReadOnly Property LocationName As String
            Get
                Return Text
            End Get
        End Property

        Public ReadOnly Property Application As Object
            Get
                Return Me
            End Get
        End Property

        Public Sub Navigate(ByVal url As String)
            Load(url, -1)
        End Sub

        Public Sub GoBack()
            Go(current - 1)
        End Sub

        Public Sub GoForward()
            Go(current + 1)
        End Sub

        Public Overrides Sub Refresh()
            If current >= 0 Then Go(current)
        End Sub

        Public Sub Refresh2()
            Refresh()
        End Sub

        Public Sub [Stop]()
            loader.Stop()
        End Sub

        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT)
            Console.WriteLine("ExecWB {0} {1} {2}", cmdID, cmdexecopt, LocationURL)
        End Sub

        Private Sub Go(ByVal index As Integer)
            If index < 0 OrElse index >= history.Count Then Throw New InvalidOperationException("No such history entry.")
            Load(history(index), index)
        End Sub

        Private Sub Load(ByVal url As String, ByVal index As Integer)
            pendingUrl = url
            pendingIndex = index
            loader.Stop()
            loader.Start()
        End Sub

        Private Sub loader_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles loader.Tick
            loader.Stop()
            If pendingIndex < 0 Then
                history.RemoveRange(current + 1, history.Count - current - 1)
                history.Add(pendingUrl)
                current = history.Count - 1
            Else
                current = pendingIndex
            End If
            Text = pendingUrl
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event())
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            loader.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
