' Stand-in for the Krypton Toolkit: plain Windows Forms controls that keep the palette settings
' without drawing them. KryptonForm shows TextExtra after Text in the window's caption.
Public Class KryptonForm
    Inherits Form

    Private ownText As String = ""
    Private extra As String = ""
    Private showingCaption As Boolean

    Public Property PaletteMode As PaletteMode

    Public Overrides Property Text As String
        Get
            ' The window's caption is read through Text while ShowCaption sets it.
            If showingCaption Then Return MyBase.Text
            Return ownText
        End Get
        Set(ByVal value As String)
            ownText = value
            ShowCaption()
        End Set
    End Property

    Public Property TextExtra As String
        Get
            Return extra
        End Get
        Set(ByVal value As String)
            extra = value
            ShowCaption()
        End Set
    End Property

    Private Sub ShowCaption()
        showingCaption = True
        If extra = "" Then
            MyBase.Text = ownText
        Else
            MyBase.Text = ownText & " - " & extra
        End If
        showingCaption = False
    End Sub
End Class

Public Class KryptonPanel
    Inherits Panel
    Implements ISupportInitialize

    Public Property PaletteMode As PaletteMode
    Public Property PanelBackStyle As PaletteBackStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Enum PaletteMode
    Office2007Silver
End Enum

Public Enum PaletteBackStyle
    PanelClient
End Enum
