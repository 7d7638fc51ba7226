Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test body on one STA thread, the way the program runs its forms, and reaches the
''' forms' private members by name.
''' </summary>
Module UI
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs body on the UI thread with a fresh Form1, started as the program starts it. The message
    ''' boxes it opens, by caption, must be the expected ones.
    ''' </summary>
    Public Sub Run(body As Action(Of Form1), ParamArray expectedDialogs() As String)
        Dim failure As Exception = Nothing
        Dim dialogs As New List(Of String)
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         ' A message box is modal: one that opens is noted and closed.
                         Dim watch As New System.Windows.Forms.Timer With {.Interval = 500}
                         AddHandler watch.Tick, Sub()
                                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                                        dialogs.Add(box.Text)
                                                        box.Close()
                                                    Next
                                                End Sub
                         watch.Start()
                         Try
                             Global.ObroRel.My.MyProject.Forms.Form1 = Nothing
                             Dim f As Form1 = Global.ObroRel.My.MyProject.Forms.Form1
                             f.Show()
                             Application.DoEvents()
                             body(f)
                         Catch ex As Exception
                             failure = ex
                         Finally
                             watch.Dispose()
                             For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 open.Close()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
        Assert.Equal(expectedDialogs, dialogs)
    End Sub

    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        ' The overload whose parameters take the arguments, ByRef ones included.
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(
            Function(x) x.Name = name AndAlso x.GetParameters().Select(Function(p) If(p.ParameterType.IsByRef, p.ParameterType.GetElementType(), p.ParameterType)).SequenceEqual(args.Select(Function(a) a.GetType()), New Assignable()))
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Private Class Assignable
        Implements IEqualityComparer(Of Type)
        Public Overloads Function Equals(parameter As Type, argument As Type) As Boolean Implements IEqualityComparer(Of Type).Equals
            Return parameter.IsAssignableFrom(argument)
        End Function
        Public Overloads Function GetHashCode(t As Type) As Integer Implements IEqualityComparer(Of Type).GetHashCode
            Return 0
        End Function
    End Class

    Public Function Field(Of T)(target As Object, name As String) As T
        Return CType(target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target), T)
    End Function
End Module
