''' <summary>
''' Answers the modal dialogs (message boxes included) that the code under test opens: each time
''' another dialog comes to the top, the next step acts on it (by default it is closed). A dialog
''' left on top for five seconds is closed, so that a test fails instead of hanging.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    Private ReadOnly m_steps As New Queue(Of Action(Of Form))
    Private WithEvents m_timer As New Timer With {.Interval = 100}
    Private m_top As Form
    Private m_ticks As Integer
    Public ReadOnly Captions As New List(Of String)

    Public Sub New(ParamArray steps() As Action(Of Form))
        For Each s In steps
            m_steps.Enqueue(s)
        Next
        m_timer.Start()
    End Sub

    ''' <summary>A step that only closes the dialog, as its OK or its close box does.</summary>
    Public Shared ReadOnly Dismiss As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>A step for a dialog of type T.</summary>
    Public Shared Function Act(Of T As Form)(action As Action(Of T)) As Action(Of Form)
        Return Sub(dlg) action(DirectCast(dlg, T))
    End Function

    ''' <summary>A step that sets the dialog up and presses its button.</summary>
    Public Shared Function Press(Of T As Form)(setUp As Action(Of T), button As Func(Of T, Button)) As Action(Of Form)
        Return Act(Of T)(Sub(dlg)
                             setUp(dlg)
                             button(dlg).PerformClick()
                         End Sub)
    End Function

    ''' <summary>A step that types the text into the dialog's box and presses its button.</summary>
    Public Shared Function Answer(Of T As Form)(text As String, box As Func(Of T, TextBox), button As Func(Of T, Button)) As Action(Of Form)
        Return Press(Of T)(Sub(dlg) box(dlg).Text = text, button)
    End Function

    ''' <summary>A step that types the path into the open dialog's file name box and presses Open.</summary>
    Public Shared Function OpenFile(path As String) As Action(Of Form)
        Return Sub(dlg)
                   dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = path
                   dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If top Is Nothing Then Return
        If top IsNot m_top Then
            m_top = top
            m_ticks = 0
            Captions.Add(top.Text)
            Dim stepNow = If(m_steps.Count > 0, m_steps.Dequeue(), Dismiss)
            top.BeginInvoke(Sub() stepNow(top))
        Else
            m_ticks += 1
            If m_ticks = 50 Then top.Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

''' <summary>A test with a folder of its own; the main form is closed after it.</summary>
Public MustInherit Class FolderTest
    Implements IDisposable

    Protected ReadOnly m_dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "lorrinor-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(m_dir)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        StartTests.CloseMain()
        IO.Directory.Delete(m_dir, True)
    End Sub
End Class
