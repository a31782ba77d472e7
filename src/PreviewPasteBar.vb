' Shows a preview of one stored entry: a date and time caption plus its text, its image or the
' names of its files. Data must be set before the form loads, because Load reads it once to fill
' the controls and then chooses glass or a white background. The AeroActive flag links three
' handlers: Load and the timer set it, and Paint reads it. The timer reapplies glass when
' composition returns, and Paint either draws the caption as glowing text or restores the white
' background with the label visible.
Imports ClipboardZanager_2.Windows


Public Class PreviewPasteBar
    Private _AeroActive As Boolean
    ''' <summary>
    ''' Defaults to on and is read both at load and on every tick, so turning it off later clears
    ''' AeroActive on the next tick.
    ''' </summary>
    Private _UseAero As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Property AeroActive() As Boolean
        Get
            Return _AeroActive
        End Get
        Set(ByVal value As Boolean)
            Me._AeroActive = value
        End Set
    End Property

    Public Property UseAero() As Boolean
        Get
            Return _UseAero
        End Get
        Set(ByVal value As Boolean)
            Me._UseAero = value
        End Set
    End Property

    Private _data As DATA = Nothing
    Public Property Data() As DATA
        Get
            Return _data
        End Get
        Set(ByVal value As DATA)
            Me._data = value
        End Set
    End Property

    ''' <summary>
    ''' Lets the form appear without taking focus from the active window.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub PreviewPasteBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me
            ' Both controls fill the form, and the branches below hide whichever one the entry
            ' type does not use.
            .RichTextBox1.Dock = DockStyle.Fill
            .PictureBox1.Dock = DockStyle.Fill

            ' With no Data, the caption and both controls keep their designer contents.
            If Not Me.Data Is Nothing Then
                .Label1.Text = Data.DateTime.ToLongDateString & _
                " - " & Data.DateTime.ToShortTimeString

                ' No Case Else, so any other type leaves both controls visible.
                Select Case Me.Data.Type
                    Case DATA.DataType.Text
                        .RichTextBox1.Text = CType(Me.Data.Data, String)
                        .PictureBox1.Visible = False
                    Case DATA.DataType.Image
                        .PictureBox1.Image = CType(Me.Data.Data, Image)
                        .RichTextBox1.Visible = False
                    Case DATA.DataType.File
                        ' Lists one file name per line. For example, a path ending in "\b.txt"
                        ' adds "b.txt".
                        For Each item As String In CType(Me.Data.Data, Specialized.StringCollection)
                            .RichTextBox1.Text += FileIO.FileSystem.GetName(item) & Environment.NewLine
                        Next

                        .PictureBox1.Visible = False
                End Select
            End If

            If Not Me.DesignMode Then
                If Core.RunningOnWinVistaOr7Or8() Then
                    If DWM.DwmIsCompositionEnabled Then
                        If UseAero Then
                            ' Black client pixels let the extended glass show through.
                            Me.BackColor = Color.Black
                            Dim margins As New DWM.Margins(0, 0, 25, 0)
                            DWM.DwmExtendFrameIntoClientArea(Me.Handle, margins)
                            Me.AeroActive = True
                        Else
                            Me.BackColor = Color.White
                            Me.AeroActive = False
                        End If
                    Else
                        Me.BackColor = Color.White
                        Me.AeroActive = False
                    End If
                Else
                    Me.BackColor = Color.White
                    Me.AeroActive = False
                End If
            End If
            ' Started whatever the glass outcome, so the tick handler can react to later
            ' composition changes.
            .Timer1.Start()
        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not Me.DesignMode Then
            If Me.UseAero Then
                If Core.RunningOnWinVistaOr7Or8() Then
                    If DWM.DwmIsCompositionEnabled() Then
                        ' Glass is reapplied if composition comes back on while the window is
                        ' open. When composition goes off, only the flag is cleared here; Paint
                        ' restores the white background and the label.
                        If Not Me.AeroActive Then
                            Me.BackColor = Color.Black
                            Dim margins As New DWM.Margins(0, 0, 25, 0)
                            DWM.DwmExtendFrameIntoClientArea(Me.Handle, margins)
                            Me.AeroActive = True
                        End If
                    Else
                        If Me.AeroActive Then
                            Me.AeroActive = False
                        End If
                    End If
                End If
            Else
                ' With UseAero off, the flag is forced down on every tick, which makes Paint take
                ' its white-background branch.
                Me.AeroActive = False
            End If
        End If
    End Sub

    Private Sub PreviewPasteBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Core.RunningOnWinVistaOr7Or8() Then
            If DWM.DwmIsCompositionEnabled() AndAlso Me.AeroActive Then
                If Me.Label1.Text.Length > 0 Then

                    ' The label is hidden so that its own drawing does not cover the glow text
                    ' painted at its bounds.
                    Me.Label1.Visible = False
                    Dim tff As TextFormatFlags = TextFormatFlags.NoPrefix _
                        Or TextFormatFlags.HorizontalCenter _
                        Or TextFormatFlags.VerticalCenter _
                        Or TextFormatFlags.SingleLine

                    ' Draw the text on the dwm glass with the label's font using the given text format flags (tff)
                    DWM.DrawTextGlow(e.Graphics, Me.Label1.Text, Me.Label1.Font, _
                                     Me.Label1.Bounds, Me.Label1.ForeColor, tff)

                End If
            Else
                ' Reached when composition is off or glass was never applied. The version check is
                ' only run on Vista, 7 or 8; on any other version Paint does nothing, and the
                ' white background set in Load stays.
                Me.BackColor = Color.White
                Me.Label1.Visible = True
            End If
        End If
    End Sub
End Class
