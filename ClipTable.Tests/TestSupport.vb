Imports System.Threading
Imports Xunit

' The UI tests share one Mono process: its open-forms list and its single posting window for
' WindowsFormsSynchronizationContext, so test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the test classes share.</summary>
Friend Module TestSupport

    ''' <summary>Runs the action on an STA thread, as WinForms code needs, and rethrows its failure.</summary>
    Friend Sub InSta(action As Action)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    action()
                                Catch ex As Exception
                                    err = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start() : t.Join()
        If err IsNot Nothing Then Throw New Exception("STA thread failed", err)
    End Sub

End Module
