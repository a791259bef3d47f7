Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

' The tests share the program's one thread, its module state and its Database folder, and some
' change files there before or after their work on that thread: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one long-lived STA thread, as the program runs on its one UI thread, so
''' that the Visual Basic default form instances (kept per thread) are the same in every test.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each item In Work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The Database folder beside the program, as the build copies it.</summary>
    Public Function Db(relative As String) As String
        Return IO.Path.Combine(My.Application.Info.DirectoryPath, "Database", relative)
    End Function

    ''' <summary>Calls a form's private event handler as its event would, with sender and EventArgs.Empty.</summary>
    Public Sub CallHandler(form As Form, handler As String, Optional sender As Object = Nothing)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {sender, EventArgs.Empty})
    End Sub

    ''' <summary>The text of a grid row's cells.</summary>
    Public Function Row(grid As DataGridView, index As Integer) As String()
        Return grid.Rows(index).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()
    End Function

    ''' <summary>Runs body, then puts the named Database files back as they were (or removes them).</summary>
    Public Sub Keeping(names As IEnumerable(Of String), body As Action)
        Dim saved = names.ToDictionary(Function(n) Db(n), Function(n) If(File.Exists(Db(n)), File.ReadAllBytes(Db(n)), Nothing))
        Try
            body()
        Finally
            For Each kv In saved
                If kv.Value Is Nothing Then File.Delete(kv.Key) Else File.WriteAllBytes(kv.Key, kv.Value)
            Next
        End Try
    End Sub

End Module
