' Stand-in for DevExpress (DevExpress.Utils): a plain replacement that lets the suite's code run; it draws nothing of its own.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

End Namespace
