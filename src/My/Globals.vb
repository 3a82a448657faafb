' Shared fields give code across the assembly one Form1 reference and one date.
Namespace My
Friend Class Globals

    ''' <summary>
    ''' Stays Nothing until some code assigns it.
    ''' </summary>
    Friend Shared g_BaseForm As Form1
    Friend Shared g_targetDate As Date

End Class
End Namespace
