' Helpers for driving the program's forms and checking HOUSEDB from the tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' Lets the forms of this thread handle their messages for a while.
    Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    ' Runs SQL on HOUSEDB through the program's own connection string; values bind to @p0, @p1, ...
    Public Function Sql(ByVal text As String, ParamArray ByVal values As Object()) As DataTable
        Using conn As New SqlConnection(constring3), adapter As New SqlDataAdapter(text, conn)
            For i = 0 To values.Length - 1
                adapter.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable
            adapter.Fill(table)
            Return table
        End Using
    End Function

    ' Answers every message box that opens while it is in use, and keeps their texts.
    Public Class MessageBoxAnswer
        Implements IDisposable
        Private WithEvents poll As New Timer With {.Interval = 50, .Enabled = True}
        Public ReadOnly Texts As New List(Of String)
        Private ReadOnly answer As DialogResult

        Public Sub New(ByVal answer As DialogResult)
            Me.answer = answer
        End Sub

        Private Sub poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles poll.Tick
            For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = answer
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            poll.Dispose()
        End Sub
    End Class
End Module
