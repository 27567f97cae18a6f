''' <summary>
''' Answers the modal dialogs (message boxes included) that the code under test opens, one
''' step a dialog, in the order they open; each step acts on the dialog and closes it.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    Private ReadOnly m_steps As New Queue(Of Action(Of Form))
    Private ReadOnly m_seen As New List(Of Form)
    Private WithEvents m_timer As New Timer With {.Interval = 100}
    Public ReadOnly Captions As New List(Of String)

    Public Sub New(ParamArray steps() As Action(Of Form))
        For Each s In steps
            m_steps.Enqueue(s)
        Next
        m_timer.Start()
    End Sub

    ''' <summary>A step that only closes the dialog, as its OK or its close box does.</summary>
    Public Shared ReadOnly Dismiss As Action(Of Form) = Sub(f) f.Close()

    Public ReadOnly Property Pending As Integer
        Get
            Return m_steps.Count
        End Get
    End Property

    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        For i = Application.OpenForms.Count - 1 To 0 Step -1
            Dim f = Application.OpenForms(i)
            If f.Modal AndAlso f.Visible AndAlso Not m_seen.Contains(f) Then
                m_seen.Add(f)
                Captions.Add(f.Text)
                If m_steps.Count > 0 Then
                    m_steps.Dequeue()(f)
                Else
                    f.Close()
                End If
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class
