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

    ''' <summary>Runs body on the UI thread with a fresh Form1, started as the program starts it.</summary>
    Public Sub Run(body As Action(Of Form1))
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             Global.ObroRel.My.MyProject.Forms.Form1 = Nothing
                             Dim f As Form1 = Global.ObroRel.My.MyProject.Forms.Form1
                             f.Show()
                             Application.DoEvents()
                             body(f)
                         Catch ex As Exception
                             failure = ex
                         Finally
                             For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 open.Close()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Dim types = args.Select(Function(a) a.GetType()).ToArray()
        Dim m = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, types, Nothing)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Field(Of T)(target As Object, name As String) As T
        Return CType(target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target), T)
    End Function
End Module
