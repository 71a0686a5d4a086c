' Declares a Windows Forms dialog whose tab pages group check boxes, combo boxes and text boxes,
' along with two sets of integer option codes and an OutputOptions object held for the form's
' lifetime. The constructor creates the controls through InitializeComponent, and Dispose releases
' the component container before the base form cleans up.
Option Strict Off
Option Explicit On

Imports LanvaNia.Utils

Partial Public Class Hydrodynamic
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCoriolis As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ComboEvolution As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Upstream As System.Windows.Forms.Label
    Friend WithEvents ComboUpstream As System.Windows.Forms.ComboBox
    Friend WithEvents ComboDiscretization As System.Windows.Forms.ComboBox
    Friend WithEvents txtImplicitVertDiffusion As System.Windows.Forms.TextBox
    Friend WithEvents txtImplicitVertAdvection As System.Windows.Forms.TextBox
    Friend WithEvents txtUpStream_CenterDif As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkTide As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkHDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeSerie As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOutputOptions As System.Windows.Forms.Button
    Friend WithEvents TabColl As System.Windows.Forms.TabControl
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabOutput As System.Windows.Forms.TabPage
    Friend WithEvents chkBaroclinic As System.Windows.Forms.CheckBox
    Friend WithEvents chkContinous As System.Windows.Forms.CheckBox
    Friend WithEvents TabBoundary As System.Windows.Forms.TabPage
    Friend WithEvents TabNumerical As System.Windows.Forms.TabPage
    Friend WithEvents chkEnteringWave As System.Windows.Forms.CheckBox

    Dim DataFile As String

    ''' <summary>
    ''' Option codes in this group start at 0, with NoRadiation_ as 0.
    ''' </summary>
    Const NoRadiation_ As Integer = 0
    Const FlatherWindWave_ As Integer = 1
    Const FlatherLocalSolution_ As Integer = 2
    Const BlumbergKantha_ As Integer = 3

    ''' <summary>
    ''' This group starts at 1, so no member here is 0, and values 1 to 3 repeat codes from the
    ''' group above, so the two groups must not be mixed.
    ''' </summary>
    Const NoLocalSolution_ As Integer = 1
    Const Submodel_ As Integer = 2
    Const AssimilationField_ As Integer = 3
    Const Gauge_ As Integer = 4
    Const AssimilaPlusSubModel_ As Integer = 5

    ''' <summary>
    ''' Created as the form is constructed, before the constructor body runs, so it exists for the
    ''' form's whole life.
    ''' </summary>
    Dim OutputOptions As New OutputOptions

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent returns, so no code may
    ''' touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The container is disposed only on an explicit Dispose (disposing True) and only if it was
    ''' assigned; the base call always runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
