<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause for these controls attach to their events, and
    ''' assigning a new control to the field moves those handlers from the old control to the new
    ''' one. Friend scope lets any code in the same assembly read or replace these controls, not
    ''' only the form itself.
    ''' </summary>
    Friend WithEvents CcLabel66 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel30 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel63 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel745 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel64 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel54 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel55 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel62 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel7 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel6 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel5 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel40 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel39 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel4 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel24 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel28 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel1 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel41 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel2 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel32 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel13 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel12 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel15 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel14 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel17 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel50 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel49 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel16 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel43 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel46 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel42 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel51 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel48 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel47 As Fidesc4.ccLabelUserControl.ccLabel
    ''' <summary>
    ''' This one Label and the Panels that follow are standard Windows Forms controls, unlike the
    ''' ccLabel controls declared around them.
    ''' </summary>
    Friend WithEvents lblClass20 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Panel is a container: controls placed in its Controls collection are positioned relative
    ''' to it and are hidden or moved with it.
    ''' </summary>
    Friend WithEvents panelClassification20C As System.Windows.Forms.Panel
    Friend WithEvents panelProperties As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CcLabel20 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel22 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel23 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel26 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel27 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel29 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel34 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel45 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel56 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel67 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel68 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel69 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel70 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel71 As Fidesc4.ccLabelUserControl.ccLabel
    ''' <summary>
    ''' Each Label and TextBox from here to the end of the control list is another plain Windows
    ''' Forms control, declared with the same Friend WithEvents access as the ccLabel fields.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CcLabel74 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel75 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CcLabel82 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel83 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CcLabel84 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel85 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' This public String starts as Nothing until some code assigns it, so readers must allow for
    ''' Nothing as well as for a real path.
    ''' </summary>
    Public CurOpenedFile As String
    ''' <summary>
    ''' This public field has no setter logic, so code inside or outside the form can set or clear
    ''' it and nothing runs when it changes. It starts as False.
    ''' </summary>
    Public Changed As Boolean

    ''' <summary>
    ''' The field starts as Nothing until a Condition is assigned. Because Condition declares no
    ''' members, the reference itself is all this field carries.
    ''' </summary>
    Private m_condition As Condition

    ''' <summary>
    ''' These Integer fields start at 0, so a stored 0 cannot be told apart from a value that was
    ''' never set, just as with the Point fields below.
    ''' </summary>
    Private LastSelected1 As Integer
    Private LastSelected2 As Integer
    Private LastSelected3 As Integer
    ''' <summary>
    ''' The name is Nothing until assigned, which is different from an empty string when compared or
    ''' measured.
    ''' </summary>
    Private LastSelected3Name As String

    ''' <summary>
    ''' This flag starts as False, like every other Boolean field in the form.
    ''' </summary>
    Private isDrawing As Boolean
    ''' <summary>
    ''' Point is a structure, so this starts at (0,0) and can never be Nothing. An unset point
    ''' cannot be told apart from a real point at the origin.
    ''' </summary>
    Private m_ZoomPoint As Point

    ''' <summary>
    ''' The field starts as False, and nothing in the declarations sets it.
    ''' </summary>
    Private m_Activated As Boolean

    'panning
    Private m_Panning As Boolean
    ''' <summary>
    ''' This is also a structure that starts at (0,0). Its value alone does not show whether a pan
    ''' start has been recorded.
    ''' </summary>
    Private m_PanningStartPoint As Point

    ''' <summary>
    ''' Another Boolean that starts as False. Only code that assigns it can change its meaning from
    ''' the default.
    ''' </summary>
    Private m_FlagEffective As Boolean

    ''' <summary>
    ''' The flag starts as False. It is separate from the control's own Invalidate method, and
    ''' setting it does not repaint anything by itself.
    ''' </summary>
    Private m_Invalidate As Boolean

    ''' <summary>
    ''' This Boolean defaults to False until code in the form sets it.
    ''' </summary>
    Private m_ShowingDimensions As Boolean

End Class

''' <summary>
''' The class declares no members, so it has only the implicit public parameterless constructor and
''' what it inherits from Object. Two instances differ only by reference identity.
''' </summary>
Public Class Condition
End Class
