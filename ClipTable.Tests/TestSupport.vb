Imports System.Threading
Imports Xunit

' The UI tests share one Mono process: its open-forms list and its single posting window for
' WindowsFormsSynchronizationContext, so test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the test classes share.</summary>
Friend Module TestSupport

    ''' <summary>Runs the action on an STA thread, as WinForms code needs, and rethrows its failure.</summary>
    Friend Sub InSta(action As Action)
        Dim runner As New StaRunner(action)
        Dim t As New Thread(AddressOf runner.Run)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If runner.Failure IsNot Nothing Then
            Throw New Exception("STA thread failed", runner.Failure)
        End If
    End Sub

    ''' <summary>Writes a version XML, as the update check reads it, naming the given latest version.</summary>
    Friend Sub WriteVersionXml(file As String, latest As String)
        IO.File.WriteAllText(file, "<v><productname>ClipTable</productname><latestversion>" & latest & "</latestversion><recentchanges>x</recentchanges>" &
                             "<downloadlink>http://127.0.0.1/downloads\ClipTable.bin</downloadlink><releasedate>2025-01-01</releasedate></v>")
    End Sub

    ''' <summary>The modal windows open on the calling thread (trial message, MsgBox).</summary>
    Friend Function ModalsOfThisThread() As List(Of Form)
        Dim modals As New List(Of Form)
        For Each o As Form In Application.OpenForms
            If Not o.InvokeRequired And o.Modal Then
                modals.Add(o)
            End If
        Next
        Return modals
    End Function

    Private Class StaRunner
        Private ReadOnly Work As Action
        Public Failure As Exception

        Public Sub New(work As Action)
            Me.Work = work
        End Sub

        Public Sub Run()
            Try
                Work()
            Catch ex As Exception
                Failure = ex
            End Try
        End Sub
    End Class

End Module
