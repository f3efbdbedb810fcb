' Stand-in for the Windows Media Player ActiveX control (AxWMPLib, WMPLib) that frmGame places.
' That control needs COM and a sound device, and these machines have neither, so this plays
' nothing: play() on a stopped player prints the URL and the volume to standard output. A player
' in loop mode then stays playing until stop(); any other play ends at once.
Namespace WMPLib
    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPlaying = 3
    End Enum
End Namespace

Namespace AxWMPLib
    ''' <summary>
    ''' Ctlcontrols and settings return the player itself, which holds their few members.
    ''' </summary>
    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private blnLoop As Boolean = False
        Private State As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsStopped

        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property URL As String
        Public Property volume As Integer = 50

        Public ReadOnly Property Ctlcontrols As AxWindowsMediaPlayer
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property settings As AxWindowsMediaPlayer
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return State
            End Get
        End Property

        Public Sub setMode(ByVal Mode As String, ByVal Value As Boolean)
            If Mode = "loop" Then blnLoop = Value
        End Sub

        Public Sub play()
            If State = WMPLib.WMPPlayState.wmppsStopped Then
                Console.WriteLine("play " & URL & " at volume " & volume)
                If blnLoop Then State = WMPLib.WMPPlayState.wmppsPlaying
            End If
        End Sub

        Public Sub [stop]()
            State = WMPLib.WMPPlayState.wmppsStopped
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
