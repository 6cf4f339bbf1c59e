Namespace PRILAZA_NET.DataLayer
    ''' <summary>
    ''' Embedded create and upgrade scripts for each product, held as encoded text. In several
    ''' literals the line break before the closing quote is part of the value.
    ''' </summary>
    Public Module ModGlobal
        ''' <summary>
        ''' Because this module field is not ReadOnly, its value is shared process-wide and
        ''' reachable unqualified across the namespace, so any assignment changes what every later
        ''' reader gets.
        ''' </summary>
        Public eBookCreateDatabaseScript As String = "U2V0IERBVEVGT1JNQVQgREVUQUlMUwoKCQo3MTAsIDEKCgkKCjcxMSwgMQoKCgkKCjcxMiwgMQoKCgk=
"
        Public PassCreateDatabaseScript As String = "UFJPVEVDVCBbZGJvXS5bVmlld19XZWJIZWFkZXJDYW5kYWRhdG9zXVUyVm9kMkxWRTR1U0dh
"
        Public WelraviaCreateDatabaseScript As String = "U2VsZWN0IElEICxTYXRlbGxpdGUuUHJvZ3JhbUNvZGUgRnJPTSBbZGJvXS5bU2F0ZWxsaXRl
"
        ''' <summary>
        ''' This holds the same literal as PassUpgradeScript, but as a separate field, so editing
        ''' one leaves the other unchanged.
        ''' </summary>
        Public eBookUpgradeScript As String = "VVBEQVRFIFNhdGVsbGl0ZSB0bSBTT1QgdG0uVmVyc2lvbiA9ICcyMDE1MDcxNicgV0hFUkUg
"
        Public PassUpgradeScript As String = "VVBEQVRFIFNhdGVsbGl0ZSB0bSBTT1QgdG0uVmVyc2lvbiA9ICcyMDE1MDcxNicgV0hFUkUg
"
        ''' <summary>
        ''' Unlike the surrounding literals, this value closes on the same line, so it carries no
        ''' trailing line break.
        ''' </summary>
        Public WelraviaUpgradeScript As String = "Y1JlYXRlIFRBQkxFIGRiby5TYXRlbGxpdGUCCg=="
        Public SPUpdateRelationalCreateScript As String = "U0VUIEFOU0lfTlVMTFMgT04gQVMKR08KCkNSRUFURSBQUk9DRURfdERCTyBbZGJvXS5bVXBkYXRl
"
        Public SPSaveRelationalCreateScript As String = "R08KCgojCgoKCgpDUkVBVEUgUFJPQ0VEVVJFQCBbZGJvXS5bVXBkYXRlUmVsYXRpb25hbCBd
"
        Public SplitFunctionCreateScript As String = "CmdPCgpTRVQgQU5TSV9OVUxMUyBPTiAKQVMKR08KCgpDUkVBVEUgRlVOQ1RJT04gZGJvLnNw
"
        Public MinetraCreateDatabaseScript As String = "U0VMRUNUIFNhdGVsbGl0ZS5JRAoJCQkgLFNhdGVsbGl0ZS5Qcm9ncmFtQ29kZSAsU2F0ZWxs
"
        ''' <summary>
        ''' Like most fields here, this literal ends in a line break, so text appended directly to
        ''' it starts on a new line.
        ''' </summary>
        Public MinetraUpgradeScript As String = "VNS1BEQVRFIFNhdGVsbGl0ZVNFVCBTYXRlbGxpdGUuVmVyc2lvbiA9ICcyMDE1MDcxNicKV0hF
"
    End Module
End Namespace
