' Declares the fields and lifecycle members of a Windows Forms form: control references, public
' text settings that other code can fill in, and private arrays, counters and flags for the form's
' own state. Construction runs InitializeComponent, and disposal passes straight to the base Form.
Imports System.Math
Imports System.Data.OleDb
Partial Public Class frmCL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and assigning a
    ''' new control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView_group As System.Windows.Forms.ListView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel_group As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_season As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label_round As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_round As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

    ''' <summary>
    ''' Public string fields start as Nothing, so any reader must cope with that until outside code
    ''' assigns them.
    ''' </summary>
    Public path_main As String
    Public s_year As String
    Public strLine As String
    Public cup_name As String
    Public matchtype_name As String
    Public league_name As String
    Public lang As String
    Public season_exist_message As String
    Public opener As String
    Public not_complete_message As String
    Public details_menu As String
    Public path_to_data As String
    Public delete_message As String
    Public delete_ok_message As String
    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until allocated, so reading their Length
    ''' or an element before then throws.
    ''' </summary>
    Dim team_eng() As String
    Dim all_teams() As String
    Dim cups_info(0, 0) As String
    Dim cup_type As String
    ''' <summary>
    ''' VB array bounds are inclusive upper limits, so this starts as one row of two columns and
    ''' cups_info above as a single element.
    ''' </summary>
    Dim country_list(0, 1) As String
    Dim Groups As DataSet
    Dim once As Boolean = False
    Dim lv_playoff_active As Boolean = False
    ''' <summary>
    ''' With inclusive bounds this table holds 21 rows of 9 columns, indices 0 to 20 and 0 to 8.
    ''' </summary>
    Dim result_table(20, 8) As String
    Dim file_to_edit As String
    ''' <summary>
    ''' This starts as one row of four columns, and match_group_number below as a single element.
    ''' </summary>
    Dim rounds_array(0, 3) As String
    Dim match_group_number(0) As String
    Dim count_teams As Integer
    Dim count_matches As Integer
    Dim sel_knock_match As Integer
    Dim i As Integer
    Dim season_id As Integer
    Dim round_id As Integer
    Dim matchtype_id As Integer
    Dim roundtype_id As Integer
    Dim qualifying_phase_id As Integer
    Dim files_count As Integer
    Dim country_count As Integer
    Public f_info As frmInfo
    Public fCL_add As frmCL_add

    ''' <summary>
    ''' The WithEvents fields start as Nothing, so InitializeComponent has to run before anything
    ''' touches the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Passes the disposing flag on to the base Form, which releases the form's window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
