Imports System.Globalization
Imports System.Threading
Imports PELTALIN.DataAccessModule
Imports Xunit

''' <summary>
''' Formulas of calculated attributes (numbers, parentheses and operators), as data entry
''' evaluates them.
''' </summary>
Public Class CalculationToolsTests

    <Theory>
    <InlineData("(1-3)*2", "-4")>
    <InlineData("6/0", "")>
    <InlineData("2>1", "1")>
    Public Sub Formula_GivesItsValueOrNone(ByVal formula As String, ByVal expected As String)
        ' Only the formula is given and the other arguments are Nothing; division by zero yields
        ' an empty string and a true comparison yields "1".
        Assert.Equal(expected, CalculationTools.Calculations(Nothing, formula, Nothing, Nothing, Nothing))
    End Sub

    <Fact>
    Public Sub FractionalNumber_IsReadWithItsPointUnderACommaCulture()
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' Under de-DE the comma is the decimal separator, so a result of 3 shows "1.5" was read as
        ' one and a half, not under the thread's culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Assert.Equal(3D, Decimal.Parse(CalculationTools.Calculations(Nothing, "1.5*2", Nothing, Nothing, Nothing)))
        Finally
            ' Restored in Finally so a failed assertion does not leave later tests on the German
            ' culture.
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
