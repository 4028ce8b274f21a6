''' <summary>
''' Layout helpers for the panels that rebuild many child controls at once.
''' </summary>
Module Helpers

    ''' <summary>
    ''' Suspends the layout of the control and of every control below it.
    ''' </summary>
    Public Sub SuspendAllLayout(ByVal control As Control)
        control.SuspendLayout()
        For Each child As Control In control.Controls
            SuspendAllLayout(child)
        Next
    End Sub

    ''' <summary>
    ''' Resumes the layout of every control below the control, then of the control itself.
    ''' Controls added while the layout was suspended are resumed as well, which does no harm.
    ''' </summary>
    Public Sub ResumeAllLayout(ByVal control As Control)
        For Each child As Control In control.Controls
            ResumeAllLayout(child)
        Next
        control.ResumeLayout()
    End Sub

End Module
