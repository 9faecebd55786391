<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '==================================================================================================
    '      Input Required
    Private n As Integer
    Private nn, nnn As Integer

    '==================================================================================================
    'Read from dr_flexpavestr data row of layer table
    '-For Layer Codes for Each Material
    Private a As Integer

    '-For AC Grad Codes for Each Material
    Private b As Integer


    '-For Penetration Codes for fine and coarse For each Material
    Private c As Integer

    '-For temp cbrat codes for fine and coarse for each material
    Private d As Integer

    '-For Layer Thickness for Each Material
    Private f As Integer


    '-For UnitWeight Codes for Each Material
    Private g As Integer

    '-For Reference Temperature Codes for Each Material
    Private h As Integer

    Private k As Integer

    '--------------------------------------------------

    'for LMat
    Private d_lmatuw, d_lmate, d_lmatpoiss, d_lmatdamp As Double
    Private d_lmatpoissa, d_lmatpoissb, d_lmatcalpoiss As Double
    Private i_lmatpoisstype As Integer

    'for VMatDt Astarphase
    Private d_a()() As Double
    ''' <summary>
    ''' These are arrays of arrays. The outer array is Nothing until it is created, and each inner
    ''' row must be created on its own. Rows may differ in length, and indexing a row that was never
    ''' created throws NullReferenceException.
    ''' </summary>
    Private d_vts()() As Double

    '------------------------------------
    Private d_vmatdtreftemp As Double
    ''' <summary>
    ''' These use the same jagged shape. The language does not tie the outer length or any row
    ''' length to i_dtevdnofreq or i_dtevdnotemp, so code that fills them has to keep the counts and
    ''' the arrays equal.
    ''' </summary>

    '-------------------------------------------------
    Private d_vmatdtconstdamp As Double
    Private i_vmatdtdamptype As Integer
    Private i_vmatdtpoisstype As Integer
    Private d_vmatdtconstpoiss As Double
    Private d_vmatdtmodelpoissb As Double
    Private d_vmatdtmodelpoissa As Double
    Private d_vmatdtmodelpoiss As Double
    Private i_vmatdtasbptype As Integer
    '----------------------------------
    'A10AspMSpssbAcVtsStep1
    Private i_vmatdt_supertest_nooftemp As Integer
    Private d_vmatdt_supertest_a As Double
    Private d_vmatdt_supertest_vts As Double

    '----------------------------------
    'A10AspMCbbVtsStep1

    Private d_cbta As Double
    Private d_cbtvts As Double

    'A10AspMCbbVtsStep2
    Private s_vmatdtsbghtemp As String
    Private s_vmatdtsbgltemp As String
    Private i_vmatdtsbghtemppreindex As Integer
    Private i_vmatdtsbgltemppreindex As Integer
    ''' <summary>
    ''' These index fields start at 0, which is the first entry of a list, not the -1 a ComboBox
    ''' reports when nothing is selected. A 0 here cannot be told apart from a real first choice
    ''' until the code stores a value.
    ''' </summary>
    Private i_vmatdtsbghtempindex As Integer
    Private i_vmatdtsbgltempindex As Integer
    Private d_vmatdtsbga As Double
    Private d_vmatdtsbgvts As Double
    '------------------------------------------
    'A10AspMPenVts
    Private d_aacpen As Double

    Private d_vtsacpen As Double
    Private d_vmatdtaca As Double
    Private d_vmatdtacvts As Double

    Private d_vmatdtpena As Double
    Private d_vmatdtpenvts As Double
    Private d_vmatdta, d_vmatdtvts As Double


    'A10AspMSolEqn
    ''' <summary>
    ''' All eight are Doubles that start at 0.0. As form fields they keep their last stored values
    ''' between solves until overwritten, so a solve that stops early leaves stale or zero values in
    ''' the fields it did not reach.
    ''' </summary>
    Private d_alpha As Double
    Private d_delta As Double
    Private d_gama As Double
    Private d_beta As Double
    Private d_c As Double


    Private i_mon_vmatdtestattempt As Integer
    Private i_mon_vmatdtestatfreqt As Integer


    Private i_mon_vmatdtsbtt As Integer
    Private i_mon_vmatdtcbtt As Integer

    '-----------------------------------------------------------------------------------------
    'for A10AspMatWModel
    Private d_vmatwmagg34, d_vmatwmagg38, d_vmatwmagg4, d_vmatwmagg200 As Double
    ''' <summary>
    ''' One As clause at the end types every name in the list, so i_vmatwmpoisstype is a Double here
    ''' despite its i_ prefix. It can hold fractions, and assigning it to an Integer narrows the
    ''' value, which Option Strict On rejects without an explicit conversion.
    ''' </summary>
    Private d_vmatwmvbeff, d_vmatwmva, d_vmatwmuw, i_vmatwmpoisstype As Double

    Private d_vmatwmconstpoiss, d_vmatwmmodelpoissa, d_vmatwmmodelpoissb, d_vmatwmconstdamp As Double
    Private i_vmatwmsbtnooftemp As Integer
    Private d_vmatwmsbta, d_vmatwmsbtvts As Double
    Private d_wmcbta As Double
    Private d_wmcbtvts As Double
    '----------------------------------------------------------
    'A10AspMWMASBPSBG
    Private s_vmatwmsbghtemp, s_vmatwmsbgltemp As String
    ''' <summary>
    ''' Both indexes start at 0, the first list entry, rather than the -1 a ComboBox uses for no
    ''' selection.
    ''' </summary>
    Private i_vmatwmsbghtempindex, i_vmatwmsbgltempindex As Integer
    Private d_vmatwmsbga, d_vmatwmsbgvts, d_wa, d_wvts As Double
    '------------------------------------------------------------------------------
    'A10AspMWMAsBPPenG
    Private d_vmatwmacno As Double
    Private s_vmatwmacno As String
    Private d_vmatwmaca, d_vmatwmacvts As Double

    Private d_vmatwmpenno As Double
    Private s_vmatwmpenno As String
    Private d_vmatwmpena, d_vmatwmpenvts As Double
    Private d_vmatwmanatemp As Double

    'A10AspMWMSolEqn

    ''' <summary>
    ''' These strings are Nothing until assigned. Calling a member such as Length or Trim on them
    ''' before then throws NullReferenceException.
    ''' </summary>
    Private s_degree As String
    Private s_ustemp As String
    Private s_sitemp As String

    Private pgval As Integer

    Private i_mon_vmatwmsbtt As Integer

    Private i_mon_vmatwmcbtt As Integer

    'for VmatUser
    Private i_vmatusernoofrows As Integer
    ''' <summary>
    ''' These four arrays and i_vmatusernoofrows are independent fields. A ReDim of one does not
    ''' resize the rest, and the row count is not updated by either.
    ''' </summary>
    Private d_vmatuserfreq() As Double
    Private d_vmatuserestar() As Double
    Private d_vmatuserpoiss() As Double
    Private d_vmatuserdamp() As Double
    Private d_vmatuseruweight As Double
    Private i_mon_vmatusertable()() As Integer
    Private i_mon_vmatuseruw As Integer
    Private i_mon_vmatusertotal As Integer

End Class
