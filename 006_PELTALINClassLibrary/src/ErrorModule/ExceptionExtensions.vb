Imports System.Runtime.CompilerServices

Namespace Global.PELTALIN.ErrorModule
''' <summary>
''' ex.LogExceptionInFunction() / ex.LogExceptionInHandler(): the ExceptionHandling calls written
''' as methods of the caught exception. Friend, so other parts do not meet these names beside ExceptionHandling's.
''' </summary>
Friend Module ExceptionExtensions

    <Extension()> _
    Friend Function LogExceptionInFunction(ByVal e As Exception, Optional ByVal rethrow As Boolean = False) As Boolean
        Return ExceptionHandling.LogExceptionInFunction(e, rethrow)
    End Function

    <Extension()> _
    Friend Function LogExceptionInHandler(ByVal e As Exception, Optional ByVal rethrow As Boolean = False) As Boolean
        Return ExceptionHandling.LogExceptionInHandler(e, rethrow)
    End Function

End Module
End Namespace
