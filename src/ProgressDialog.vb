''' <summary>
''' Fixed-size window with a message line and a progress bar, with no control box. The caller sets
''' Minimum and Maximum first, then assigns Value, which is scaled onto the bar's fixed 0 to 1000
''' range. The window is ended through Close, which disposes it.
''' </summary>
Public Class ProgressDialog
    Inherits System.Windows.Forms.Form

    '分割・結合の進捗を表示する画面
    Private m_lblMessage As New Label
    Private m_pgbProgress As New ProgressBar
    Private m_lngValue As Long

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 80)
        m_lblMessage.SetBounds(10, 10, 400, 24)
        m_pgbProgress.SetBounds(10, 40, 400, 24)
        m_pgbProgress.Maximum = 1000
        Me.Controls.Add(m_lblMessage)
        Me.Controls.Add(m_pgbProgress)
    End Sub

    'Mono はモーダル画面の表示中に Close() を無視するため、破棄して画面を消す
    Public Shadows Sub Close()
        Me.Dispose()
    End Sub

    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Property Message() As String
        Get
            Return m_lblMessage.Text
        End Get
        Set(ByVal value As String)
            m_lblMessage.Text = value
            ' Refresh repaints at once, so the new text shows even while the UI thread stays busy.
            Me.Refresh()
        End Set
    End Property

    Public Property Minimum As Long
    Public Property Maximum As Long

    Public Property Value() As Long
        Get
            Return m_lngValue
        End Get
        Set(ByVal value As Long)
            m_lngValue = value
            '表示は0～1000の割合で行う
            If Maximum > Minimum Then
                ' With Minimum 0 and Maximum 3,500,000, a Value of 700,000 gives
                ' 700,000*1000\3,500,000 = 200. Results outside the range are clamped to 0 or
                ' 1000, and when Maximum is not above Minimum the bar keeps its old position.
                m_pgbProgress.Value = CInt(Math.Min(1000, Math.Max(0, (value - Minimum) * 1000 \ (Maximum - Minimum))))
            End If
            Me.Refresh()
        End Set
    End Property

End Class
