' Lets the user add a numbered run of placeholder species, named UNK_ followed by three digits, to
' the current in-memory data set. On load the form scans the local species for the highest
' existing UNK_ number and proposes the next start number. Key handlers keep non-digit keys out of
' both text boxes. On OK, CheckValues and a second set of checks guard the range before
' AddUnknowns creates one auxiliary species row and one linked local species row per number.
' Errors on the add path are logged and rethrown, so the form closes only after every row has been
' added.
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule

Namespace WinControls.Species
Public Class SpeciesAddUnknowns

    Private _CountNonNumberEntered As Boolean = False
    Private _StartNonNumberEntered As Boolean = False
    ''' <summary>
    ''' Highest three-digit suffix among existing UNK_ local symbols, 0 when there is none; set on
    ''' load, and Start must be above it.
    ''' </summary>
    Private f_maxNum As Integer

#Region " Code to Manage the form "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub SpeciesAddUnknowns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '   Determine Highest Unknow Number in local Species (could also be done by a triggered query, but there is an issue of permitted triggers)
        Dim f_StartNumber As Integer
        Try

            f_StartNumber = 0
            f_maxNum = 0
            ' Only symbols whose fifth to seventh characters form a number are counted, so UNK_007
            ' and UNK_012 give f_maxNum 12, while a symbol such as UNK_abc is skipped.
            For Each ls As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow In My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Rows
                If ls.LocalSpecies_Symbol Like "UNK_*" And _
                        IsNumeric(Mid(ls.LocalSpecies_Symbol, 5, 3)) Then
                    f_StartNumber = CInt(Mid(ls.LocalSpecies_Symbol, 5, 3))
                    f_maxNum = Math.Max(f_StartNumber, f_maxNum)
                End If
            Next
            ' The proposed start is one above the larger of f_maxNum and 1: with UNK_012 present
            ' it is 13, and with no UNK_ symbols it is 2.
            Me.txtStartNumber.Text = CStr(Math.Max(f_maxNum, 1) + 1)
            Me.txtCount.Text = "100"

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
#End Region

#Region " Code To manage user entry "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try

            Dim f_Start As Integer
            Dim f_Count As Integer

            ' CheckValues reports bad input in a message box and returns False, which leaves the
            ' form open for correction.
            If CheckValues() Then
                ' The same rules are checked again below; a failure throws into the handler at the
                ' end of this method, which logs it and keeps the form open.
                f_Start = CInt(Me.txtStartNumber.Text)
                f_Count = CInt(Me.txtCount.Text)

                ' Additional tests
                If f_Start <= f_maxNum Then
                    Throw New Exception("Start must be greater than the highest existing unknow (UNK_" & CStr(f_maxNum).PadLeft(3, "0"c) & ")")
                End If
                If f_Count < 1 Or f_Count > 999 Then
                    Throw New Exception("Count must be between 1 and 999")
                End If
                ' For example, Start 950 with Count 100 would end at 1049 and is rejected, while
                ' Start 13 with Count 100 ends at UNK_112 and passes.
                If f_Start + f_Count - 1 > 999 Then
                    Throw New Exception("This would result in an unknown with a number higher than 999")
                End If

                ' AddUnknowns rethrows on failure, so Close is reached only when every row was
                ' added; rows added before a failure are not removed here.
                AddUnknowns(f_Start, f_Count)
                Me.Close()
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' KeyDown runs before KeyPress for the same key, so the flag set here decides whether the
    ''' matching KeyPress is swallowed. It is reset on every key, so one rejected key does not block
    ''' later ones.
    ''' </summary>
    Private Sub txtStartNumber_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStartNumber.KeyDown
        Try
            _StartNonNumberEntered = False
            ' D0 to D9 are the top-row digit keys and NumPad0 to NumPad9 the keypad digits; any
            ' other key except Backspace is flagged.
            If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 OrElse e.Shift Then
                If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                    If e.KeyCode <> Keys.Back Then
                        _StartNonNumberEntered = True
                    End If
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub txtStartNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartNumber.KeyPress
        Try
            If _StartNonNumberEntered Then
                ' Marking the event handled stops the character from reaching the text box.
                e.Handled = True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same digit, keypad and Backspace filter as the Start box, using its own flag so
    ''' the two boxes do not affect each other.
    ''' </summary>
    Private Sub txtCount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCount.KeyDown
        Try
            _CountNonNumberEntered = False
            If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 OrElse e.Shift Then
                If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                    If e.KeyCode <> Keys.Back Then
                        _CountNonNumberEntered = True
                    End If
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub txtCount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCount.KeyPress
        Try
            If _CountNonNumberEntered Then
                e.Handled = True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " Code to add/define unknowns "
    ''' <summary>
    ''' Creates rows for UNK_Start through UNK_(Start+Count-1); Start 13 with Count 3 gives UNK_013,
    ''' UNK_014 and UNK_015.
    ''' </summary>
    Private Sub AddUnknowns(ByVal Start As Integer, ByVal Count As Integer)
        Try

            Dim f_AuxSpeciesGuid As Guid
            Dim f_Symbol As String

            'Assumption is that UNK_### where ### is between Start and Start + Count - 1 does not already exist
            For f_Num As Integer = Start To Start + Count - 1
                ' PadLeft keeps three digits, so 7 becomes UNK_007, matching the three-character
                ' suffix that the load scan reads.
                f_Symbol = "UNK_" & CStr(f_Num).PadLeft(3, "0"c)
                ' The auxiliary row is created first because the local row stores its GUID.
                f_AuxSpeciesGuid = AddAuxSpecies(f_Symbol)
                AddLocalSpeciesWithAux(f_AuxSpeciesGuid, f_Symbol)
            Next

        Catch ex As Exception
            ' Logging and then rethrowing lets btnOK_Click skip Close when any row fails.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub

    Private Function AddAuxSpecies(ByVal Symbol As String) As Guid
        Try

            Dim f_AuxRow As PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = _
                    My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.NewAuxSpeciesRow
            ' The GUID is generated here and returned so the caller can link the local species row
            ' to this auxiliary row.
            Dim f_Guid As Guid = Guid.NewGuid
            With f_AuxRow
                .AuxSpecies_GUID = f_Guid
                .AuxSpecies_DefaultLifeFormGUID = My.Application.gbl_UndefinedLifeFormGUID
                .AuxSpecies_IsUnknown = True
                .AuxSpecies_IsUnlisted = False
                .AuxSpecies_NotBiological = False
                .AuxSpecies_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID()
                .AuxSpecies_Symbol = Symbol
            End With
            My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.AddAuxSpeciesRow(f_AuxRow)
            Return f_Guid

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Function

    Private Sub AddLocalSpeciesWithAux(ByVal AuxSpeciesGUID As Guid, ByVal Symbol As String)
        Try

            Dim f_LSRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = _
                    My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.NewLocalSpeciesRow
            With f_LSRow
                ' The local row gets its own GUID, separate from the auxiliary GUID stored in
                ' LocalSpecies_AuxSpeciesGUID.
                .LocalSpecies_GUID = Guid.NewGuid
                .LocalSpecies_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID()
                .LocalSpecies_AuxSpeciesGUID = AuxSpeciesGUID
                .LocalSpecies_Symbol = Symbol
                .LocalSpecies_PreferedLifeForm_GUID = My.Application.gbl_UndefinedLifeFormGUID
                .LocalSpecies_UserAdded = True
                .LocalSpecies_Nativity = False
                .LocalSpecies_Invasive = False
                .LocalSpecies_Cultural = False
                .LocalSpecies_Concern = False
                .LocalSpecies_Retired = False
            End With
            My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.AddLocalSpeciesRow(f_LSRow)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub

#End Region

#Region " Code to check values "
    ''' <summary>
    ''' Collects every failed rule into one message instead of stopping at the first, shows them
    ''' together and returns False; it returns True only when no message was added.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Dim f_Start As Integer
        Dim f_Count As Integer
        Dim f_msg As New System.Text.StringBuilder

        Try

            ' IsNumeric also accepts values such as 1.5, which CInt then rounds to a whole number.
            If Not (IsNumeric(Me.txtStartNumber.Text) And IsNumeric(Me.txtCount.Text)) Then
                f_msg.Append("Start and Count must be integers" & vbCrLf)
            Else
                f_Start = CInt(Me.txtStartNumber.Text)
                f_Count = CInt(Me.txtCount.Text)
                If f_Start <= f_maxNum Then
                    f_msg.Append("Start must be greater than the highest existing unknow (UNK_" _
                                 & CStr(f_maxNum).PadLeft(3, "0"c) & ")" & vbCrLf)
                End If
                If f_Count < 1 Or f_Count > 999 Then
                    f_msg.Append("Count must be between 1 and 999" & vbCrLf)
                End If
                If f_Start + f_Count - 1 > 999 Then
                    f_msg.Append("This would result in an unknown with a number higher than 999" & vbCrLf)
                End If
            End If

            If f_msg.Length > 0 Then
                MessageBox.Show(f_msg.ToString, "Errors in input", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' If a conversion throws, for example on a value too large for Integer, the error is
            ' logged and the function ends without a Return, so it yields False, the Boolean
            ' default.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


#End Region

End Class
End Namespace
