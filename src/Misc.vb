Option Strict Off

Module Misc

    ''' <summary>
    ''' Sets up the flowsheet variables and gives us fresh references: the host refreshes the
    ''' flowsheet's variables. True when the flowsheet has its Global variables.
    ''' </summary>
    Public Function BaseGlobalCheck(ByVal oFlowsheet As Object) As Boolean
        If oFlowsheet Is Nothing Then Return False
        oFlowsheet.UpdateVariables()
        Return oFlowsheet.Global IsNot Nothing
    End Function

End Module
