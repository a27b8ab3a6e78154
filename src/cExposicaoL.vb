''' <summary>
''' Lets the user pick one of three radio-button options, shows a matching picture, and sends them
''' either back or forward into the next step of the calculation. The choice sets the shared flags
''' protecção and cExposição. On an unprotected choice it opens Curvas; on the other two it asks
''' through dlgRevestimento whether to go to revTemperatura or Revestimento. The form is reused
''' through DefInstance rather than created per visit. Closing is intercepted, so leaving happens
''' only through these handlers or ExitAll.
''' </summary>
Public Class cExposiçãoL

    ''' <summary>
    ''' Shared instance behind DefInstance; the getter builds a new form whenever this is Nothing or
    ''' the previous form was disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As cExposiçãoL
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As cExposiçãoL
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the getter's constructor call runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New cExposiçãoL()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal value As cExposiçãoL)
            m_vb6FormDefInstance = value
        End Set
    End Property

    ''' <summary>
    ''' The three checks are separate Ifs, so with no option checked the picture stays as it was.
    ''' </summary>
    Private Sub RefreshOptions()
        If Option3.Checked Then Picture1.Image = My.Resources._4s_L
        If Option4.Checked Then Picture1.Image = My.Resources._4c_L
        If Option5.Checked Then Picture1.Image = My.Resources._4cx_L
    End Sub
    Private Sub Option345_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option4.CheckedChanged, Option5.CheckedChanged
        ' sender is Object, so Checked and font are late-bound. A switch raises CheckedChanged on
        ' both buttons: the one losing its check goes back to regular and the new one turns bold
        ' and refreshes the picture.
        If sender.Checked Then
            sender.font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()
        Else
            sender.font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Resetting to Option3 means the next visit opens on the unprotected choice.
        protecção = False
        Me.Hide()
        Option3.Checked = True
        ' Either opção7 or opção8 being set sends the user back to Form10 instead of Results.
        If True = (opção7 Or opção8) Then
            Form10.Show()
            Form10.BringToFront()
        Else
            Results.Show()
            Results.BringToFront()
        End If
    End Sub
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        If Option3.Checked Then
            Curvas.Command6.Enabled = False
            Curvas.Label3.Text = T.T("Unprotected profile")
            Curvas.Label4.Text = T.T("No protection material")
            protecção = False
            Curvas.Show()
            Curvas.BringToFront()
        Else
            ' Curvas.Label3 gets the text for whichever of Option4 or Option5 is checked.
            If Option4.Checked Then Curvas.Label3.Text = T.T("Profile with contour encasement")
            If Option5.Checked Then Curvas.Label3.Text = T.T("Profile with hollow encasement")
            Curvas.Command6.Enabled = True
            protecção = True
            Dim ret = dlgRevestimento.ShowDialog
            If ret = Windows.Forms.DialogResult.OK Then
                ' Without write permission the handler returns early, so cExposição is not set and
                ' this form stays visible.
                If Not HasWritePermissions() Then Exit Sub
                revTemperatura.Show()
                revTemperatura.BringToFront()
            Else
                Revestimento.Show()
                Revestimento.BringToFront()
            End If
        End If
        ' Records for later screens that this form made the exposure choice.
        cExposição = 3
        Me.Hide()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form is hidden while the modal About dialog is open and shown again after it closes.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub
    Private Sub cExposiçãoL_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RefreshOptions()
    End Sub
    Private Sub cExposiçãoL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit; a user
        ' close goes through ExitAll, and any other close reason just shows the form again.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If (e.CloseReason = CloseReason.UserClosing) Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub
    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio4()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        ' The prompt goes into the shared message and title fields before Dialog4 shows them.
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim ret = Dialog4.ShowDialog
        ' Only Yes goes on to restart; No or closing the dialog keeps the data.
        If ret <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            ' Everything is reset before InitialMenu appears, and this form is then hidden.
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub cExposiçãoL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
