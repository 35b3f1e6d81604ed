Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's default form instances belong to the thread that first touches them, so every
''' test body runs on one shared UI thread with a message loop, as the program itself does.
''' </summary>
Module Ui
    Private Pump As Control
    Private ReadOnly Started As New ManualResetEvent(False)
    Private ReadOnly MessageLoop As New ApplicationContext()

    Sub Run(body As Action)
        If Pump Is Nothing Then
            Dim t As New Thread(Sub()
                                    Pump = New Control()
                                    Pump.CreateControl()
                                    Dim h = Pump.Handle
                                    Started.Set()
                                    Application.Run(MessageLoop)
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            Started.WaitOne()
            ' The program's timers keep ticking; end the loop before the runtime aborts the thread
            ' in the middle of a tick at exit. A DoEvents of the program takes the quit message
            ' under Mono, so it is posted again until the loop has ended.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                Do
                                                                    Pump.Invoke(New MethodInvoker(AddressOf MessageLoop.ExitThread))
                                                                Loop Until t.Join(200)
                                                            End Sub
        End If
        Dim failure As Exception = Nothing
        Pump.Invoke(Sub()
                        Try
                            body()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The program's default Config and Console forms.</summary>
    ReadOnly Property Cfg As BradeRio.Config
        Get
            Return BradeRio.My.MyProject.Forms.Config
        End Get
    End Property

    ReadOnly Property Con As BradeRio.Console
        Get
            Return BradeRio.My.MyProject.Forms.Console
        End Get
    End Property

    ''' <summary>A fresh, empty data folder for the program's files.</summary>
    Function NewDataDir() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "braderio-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        BradeRio.DataDir = dir
        Return dir
    End Function
End Module
