' Stand-in: the report engine the program was written against is a commercial product that no
' package registry serves, so it is not rebuilt here. These types exist only because the typed
' reports name them (a parameter type and an attribute argument); they carry nothing.
Option Strict On
Option Explicit On

Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' The request a cached report is made for; used only as a parameter type.
    ''' </summary>
    Public Class RequestContext
    End Class

    ''' <summary>
    ''' Export settings; named only in the typed reports' ToolboxBitmap attribute.
    ''' </summary>
    Public Class ExportOptions
    End Class

End Namespace
