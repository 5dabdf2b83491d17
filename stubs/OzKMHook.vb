' Stand-in for the maker's key and mouse hook library OzKMHook, which can't be had here.
' On Windows it is a system-wide hook; here it is a message filter that sees the key, mouse
' move and wheel messages of this program's own windows.
Namespace OzKMHook

    Public Class MyHookEventArgs
        Inherits EventArgs

        Public vkCode As Integer
        Public Point As Point
        Public Delta As Integer
        Public ProcessPath As String = ""
        Public Handled As Boolean
    End Class

    Public Class MyKeyMouseHook
        Implements IMessageFilter, IDisposable

        Private Const WM_KEYDOWN As Integer = &H100
        Private Const WM_KEYUP As Integer = &H101
        Private Const WM_MOUSEMOVE As Integer = &H200
        Private Const WM_MOUSEWHEEL As Integer = &H20A
        Private Const WM_MOUSELEAVE As Integer = &H2A3

        Public Event KeyDown(ByVal sender As Object, ByVal e As MyHookEventArgs)
        Public Event KeyUp(ByVal sender As Object, ByVal e As MyHookEventArgs)
        Public Event MouseMove(ByVal sender As Object, ByVal e As MyHookEventArgs)
        Public Event MouseWheel(ByVal sender As Object, ByVal e As MyHookEventArgs)

        Public Property CheckProcess As Boolean
        Public Property ButtonEvent As Boolean
        Public Property MoveEvent As Boolean
        Public Property WheelEvent As Boolean

        Private _Key As Boolean
        Private _Mouse As Boolean
        Private _Installed As Boolean

        Public Property CheckKey As Boolean
            Get
                Return _Key
            End Get
            Set(ByVal value As Boolean)
                _Key = value
                _Install()
            End Set
        End Property

        Public Property CheckMouse As Boolean
            Get
                Return _Mouse
            End Get
            Set(ByVal value As Boolean)
                _Mouse = value
                _Install()
            End Set
        End Property

        ''' <summary>
        ''' The filter is in while either hook is on.
        ''' </summary>
        Private Sub _Install()
            If (_Key OrElse _Mouse) = _Installed Then Exit Sub
            _Installed = Not _Installed
            If _Installed Then
                Application.AddMessageFilter(Me)
            Else
                Application.RemoveMessageFilter(Me)
            End If
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' Every message of the program passes here: only those that are raised go on.
            Dim Raised As Boolean
            Select Case m.Msg
                Case WM_KEYDOWN, WM_KEYUP
                    Raised = _Key
                Case WM_MOUSEMOVE, WM_MOUSELEAVE
                    ' Leaving a window is the last move these windows see: it tells where the pointer went.
                    Raised = _Mouse AndAlso MoveEvent
                Case WM_MOUSEWHEEL
                    Raised = _Mouse AndAlso WheelEvent
            End Select
            If Not Raised Then Return False

            Dim e As New MyHookEventArgs
            e.Point = Control.MousePosition
            If CheckProcess Then
                ' The program that owns the window, written as Windows writes a path.
                Dim Owner As Control = Control.FromHandle(m.HWnd)
                If Owner IsNot Nothing Then e.ProcessPath = If(Owner.TopLevelControl, Owner).GetType().Assembly.Location.Replace("/"c, "\"c)
            End If

            Select Case m.Msg
                Case WM_KEYDOWN, WM_KEYUP
                    e.vkCode = CInt(m.WParam.ToInt64() And &HFFFF)
                    If m.Msg = WM_KEYDOWN Then RaiseEvent KeyDown(Me, e) Else RaiseEvent KeyUp(Me, e)
                Case WM_MOUSEWHEEL
                    e.Delta = CInt(m.WParam.ToInt64() << 32 >> 48)
                    RaiseEvent MouseWheel(Me, e)
                Case Else
                    RaiseEvent MouseMove(Me, e)
            End Select
            Return e.Handled
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            CheckKey = False
            CheckMouse = False
        End Sub
    End Class

End Namespace
