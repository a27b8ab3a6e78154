Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

    Public MainTitle As String = ""

    Private m_draw As DrawSectionType = DrawSectionType.Gross
    Private Updating As Boolean = False
    ''' <summary>
    ''' These stock brushes are shared across the application, so never dispose them through these
    ''' fields.
    ''' </summary>
    Private Brush_SectionDimensions As Brush = Brushes.Black
    Private Brush_Axis As Brush = Brushes.Blue
    Private Brush_Thickness As Brush = Brushes.Black
    Private Brush_Legends As Brush = Brushes.Black
    Private Brush_Effective As Brush = Brushes.Black
    Private Brush_GrossSection As Brush = Brushes.LightGray
    Private m_EnableZoom As Boolean = False
    Public Option_ShowDimensions As Boolean = True
    Public Option_ShowPlateDimensions As Boolean = False
    Private m_Zoom As Double = 1.0
    Private m_Cx As Integer = 0
    Private m_Cy As Integer = 0
    ''' <summary>
    ''' This is a VB Collection, so its indexes start at 1.
    ''' </summary>
    Private mnuFileItems As New Collection

    Private lastTimeProfileType As clsSection.ProfileType = clsSection.ProfileType.I
    Private m_AddInfoLabel1Y As Integer = 20
    Private m_AddInfoLabel1Spacing As Integer = 20
    Private m_AddInfoLabel2Y As Integer = 20
    Private m_AddInfoLabel2Spacing As Integer = 20
    Private m_AddInfoLabel3Y As Integer = 20
    Private m_AddInfoLabel3Spacing As Integer = 20
    Private m_PropertiesClass4 As Boolean = False

    Private m_Combo3LastItm As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even if disposing a component throws.
        Try
            ' Components are only disposed when disposing is true, because during finalization
            ' they may already have been collected.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class

''' <summary>
''' What the drawing of CrossSectionDetails shows: the gross section or the effective section for N, My or Mz. The other
''' names are the ones DrawTitle and DrawEffectiveRatio test, each the same view as one of the four.
''' </summary>
Public Enum DrawSectionType
    Gross = 0
    N_Effective = 1
    My_Effective = 2
    Mz_Effective = 3
    Area = Gross
    Compression = N_Effective
    EffectiveArea = N_Effective
    BendY_Y = My_Effective
    EffectiveWy = My_Effective
    BendZ_Z = Mz_Effective
    EffectiveWz = Mz_Effective
End Enum
