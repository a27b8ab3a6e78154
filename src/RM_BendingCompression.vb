' Declares the controls of a Windows Forms form and holds its numeric-input checks, which walk the
' control tree recursively and descend only into GroupBox and Panel containers. ValidateTextBoxs
' attaches one shared TextChanged handler to every TextBox it reaches, so each keystroke
' normalises commas and passes the box to TextValueOk. HasInvalidValue runs the same traversal and
' reports whether any TextBox fails TextValueValid. CheckValues wraps that check with an optional
' warning box.
Imports Fidesc4.General
Imports Fidesc4.mdlGlobal
Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to whichever control instance
    ''' each of these fields currently holds.
    ''' </summary>
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoCalcularATemperaturaCríticaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReductionFactorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSteel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCarbonSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBarsRodsSections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents SafetyFactorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both traversals descend into Panel controls, so any TextBox placed inside pnl_factorf is
    ''' checked along with the rest of the form.
    ''' </summary>
    Public WithEvents lb_factorf As System.Windows.Forms.Label
    Public WithEvents rbtn_factorfNo As System.Windows.Forms.RadioButton
    Friend WithEvents pnl_factorf As System.Windows.Forms.Panel
    Friend WithEvents rbtn_factorfYes As System.Windows.Forms.RadioButton

#Region "Check values"
    ''' <summary>
    ''' Returns False when at least one TextBox holds an invalid number. Silent only suppresses the
    ''' message box, because HasInvalidValue still moves focus to an invalid box.
    ''' </summary>
    Private Function CheckValues(Optional ByVal Silent As Boolean = False) As Boolean
        'First Check of errors
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation)
            ' message is reset to empty before returning, so it carries no text out of this call.
            message = ""
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Recursively check for a TextBox whose text is not a valid number
    ''' </summary>
    ''' <param name="All">Container</param>
    ''' <returns>True if at least one TextBox has an invalid number</returns>
    Private Function HasInvalidValue(ByVal All) As Boolean
        ' A records a failure instead of returning early, so every TextBox is visited. With two
        ' invalid boxes X and Y in that order, focus ends on Y.
        Dim A As Boolean = False
        ' All is untyped, so .controls is resolved by late binding at run time, and any object
        ' passed must expose a Controls collection.
        For Each C As Control In All.controls
            If TypeOf C Is TextBox Then
                If Not TextValueValid(C) Then
                    A = True
                    C.Select()
                    C.Focus()
                End If
            End If
            ' Only GroupBox and Panel are searched, so a TextBox inside any other container type
            ' is never checked.
            If TypeOf C Is GroupBox Or TypeOf C Is Panel Then
                ' A nested result can only turn A to True; a valid nested container never resets
                ' an earlier failure.
                If HasInvalidValue(C) Then A = True
            End If
        Next
        Return A
    End Function

    ''' <summary>
    ''' Recursively create TextBox handlers for invalid values
    ''' </summary>
    ''' <param name="All">Container</param>
    Private Sub ValidateTextBoxs(ByVal All)
        ' Follows the same container rules as HasInvalidValue, so both routines cover the same set
        ' of TextBoxes.
        For Each C As Control In All.Controls
            If TypeOf C Is TextBox Then
                ' Each call adds another handler, so calling this twice on the same container
                ' makes TextChangedEvent run twice per change.
                AddHandler C.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf C Is GroupBox Or TypeOf C Is Panel Then
                ValidateTextBoxs(C)
            End If
        Next
    End Sub
    ''' <summary>
    ''' One handler serves every TextBox, and sender is used late-bound through its text and
    ''' selectionstart members.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim M As String = ""
        If sender.text.contains(",") Then
            ' "3,5" becomes "3.5". Assigning Text raises TextChanged again, and that second pass
            ' finds no comma, so the recursion stops after one level.
            sender.text = sender.text.replace(",", ".")
            ' Replacing Text moves the caret, so it is put back at the end to let typing continue.
            sender.selectionstart = Len(sender.text)
        End If
        M = T.T("Please enter a valid number!")
        TextValueOk(sender, M)
    End Sub
#End Region

End Class
