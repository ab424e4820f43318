' WinForms is driven from one thread at a time, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Dismisses the message boxes that a call shows (the platform-activation refusal on the first use
' of AppGlobals), so that a test can go on behind the licence gate.
Friend Module RefusalBox
    Friend Sub Dismiss(ByVal action As Action)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then f.Close()
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    ' Touches AppGlobals once, so its refusal box is shown and dismissed before a test needs it.
    Private _passed As Boolean
    Friend Sub PassGate()
        If _passed Then Return
        Dismiss(Sub() SylaNix.AppGlobals.IsActivated())
        _passed = True
    End Sub
End Module
