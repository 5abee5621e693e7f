Partial Public Class Script

    ''' <summary>
    ''' Upper bound of a page's step arrays. Each step owns eight parameter slots, so the parameter
    ''' array's bound 2 * MAXSTEPS_ equals TABPARAMNUM (256 steps of 8).
    ''' </summary>
    Private Const MAXSTEPS_ As Int32 = TABPARAMNUM \ 2

End Class
