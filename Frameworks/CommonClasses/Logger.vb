Imports log4net

Namespace EVRETIX_Frameworks.CommonClasses
    ''' <summary>The program's shared log.</summary>
    Public Module Logger
        ''' <summary>
        ''' One log4net logger named EVRETIX, shared through this module's public field.
        ''' </summary>
        Public log As ILog = LogManager.GetLogger("EVRETIX")
    End Module
End Namespace
