Option Explicit On
Option Strict On

Imports System.Windows.Forms


Public Class ProjectManager

   ''' <summary>
   ''' This constant is not referenced in the code shown; the filter below carries the extension in
   ''' its own text.
   ''' </summary>
   Private Const PELTALIN_EXTENSION As String = "SDF"
   Private Const PELTALIN_PROJECT_FILTER As String = "PELTALIN Project Files(*.SDF)|*.SDF"


   ''' <summary>
   ''' Show a dialog to select a project from the file system.
   ''' Requires an owner window so that it can center properly.
   ''' </summary>
   ''' <param name="owner"></param>
   ''' <returns>Selected filename. Null if cancelled.</returns>
   ''' <remarks></remarks>
   Public Shared Function PromptForFile(ByRef owner As Form) As String

      Dim theDialog As OpenFileDialog = New OpenFileDialog()

      theDialog.Title = "Select the project to open"
      theDialog.Filter = PELTALIN_PROJECT_FILTER
      theDialog.AddExtension = True

      ' ShowDialog(owner) parents the dialog to the owner window. Any result other than OK,
      ' including Cancel, returns Nothing.
      If DialogResult.OK.Equals(theDialog.ShowDialog(owner)) Then
         Return theDialog.FileName
      End If

      Return Nothing

   End Function

   ''' <summary>
   ''' Prompts for a project file name to create. Returns the chosen path, or Nothing if cancelled.
   ''' </summary>
   Public Shared Function PromptForNewFile(ByRef owner As Form) As String

      Dim theDialog As SaveFileDialog = New SaveFileDialog()

      theDialog.Title = "Enter a new PELTALIN project filename"
      theDialog.Filter = PELTALIN_PROJECT_FILTER
      theDialog.AddExtension = True
      ' Picking an existing file gives no overwrite warning, so callers must expect the path may
      ' already exist.
      theDialog.OverwritePrompt = False

      If DialogResult.OK.Equals(theDialog.ShowDialog(owner)) Then
         Return theDialog.FileName
      End If

      Return Nothing

   End Function

End Class
