Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents VIASS_Version As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer10 As System.Windows.Forms.Timer

    Dim RxData As String = ""
    Dim zoom As Integer = 1
    Dim off As Integer
    Dim offY As Integer
    Dim myPort As Array
    Dim schussx(500) ' 500 Schuss pro Serie
    Dim schusspos(500) 'Schusspositioj
    Dim schusserg(500) 'Schussergebnis
    Dim schussy(500)
    Dim Linien(10000)
    Dim pam
    Dim sektor As String
    Dim vwinkel As Integer
    Dim LG10 As Double
    Dim vshoot As Integer
    ''''''''''''Wettkampftechnische Variablen
    Dim startseq As Integer 'Startsequenz wird vom datenfeld abgefragt
    Dim Ringfaktor As Integer = 16 'Distanzfaktor zur Umrechnung von 0.1mm in Pixel Ringfaktor für LP =16
    Dim RingfaktorLG As Integer = 20 'Ringfaktor LG =20
    Dim Targetcheck As Integer = 2 '0=abgeschaltet
    Dim L1 As Integer = 0 ' 1 oder 0 zur Unterscheidung der Scheiben für zweilinige Serien
    Dim anzlinienanz As Integer = 500 ' berechnung der max. Anzahl Linien
    Dim lastlinie As Integer
    Dim comstartok As Integer = 0 ' Hauptmaske
    Dim anzaftershott As Integer = 50
    ''''''''''''Bandauswertung
    Dim direktdruck As Integer = 0
    Dim Linez As Integer = 0
    Dim maxline As Integer = 300
    Dim Ti As Integer = 0
    Dim LL1 As Integer = 0
    Dim voranz As Integer = 2
    Dim nachAnz As Integer = 10
    Dim delshoot As String = ""
    Dim Schussansage
    Dim offsetx As Integer = 0
    Dim offsety As Integer = 0
    Dim offsetx2 As String = "p"
    Dim offsety2 As String = "p"
    Dim offsetvzx, offsetvzy
    ''' <summary>
    ''' Each arrow field is Object holding one Unicode arrow: U+2190 points left, U+2191 up, U+2192
    ''' right and U+2193 down. U+2196 to U+2199 point up-left, up-right, down-right and down-left.
    ''' </summary>
    Dim P_L = ChrW(&H2190)
    Dim P_R = ChrW(&H2192)
    Dim P_LO = ChrW(&H2196)
    Dim P_RO = ChrW(&H2197)
    Dim P_O = ChrW(&H2191)
    Dim P_U = ChrW(&H2193)
    Dim P_RU = ChrW(&H2198)
    Dim P_LU = ChrW(&H2199)
    Dim mynr
    Dim startlesen As Integer = 0
    Dim ischuss As Integer = 0
    Dim eschuss As Integer = 0
    ''''''''''''Vergleiche der Muni und Watten
    Dim Schussergebnis(500)
    ''''''''''''Serie
    Dim Serie1, Serie2, Serie3, Serie4, Serie5, Serie6, Endergebnis As Double
    Dim TSerie1, TSerie2, TSerie3, TSerie4, TSerie5, TSerie6, TEndergebnis As String
    Dim zaehler As Integer = 0
    Dim Seriennummer As String = ""
    Dim Wx, Wy As Integer
    Dim bmp As Bitmap
    Dim g As Graphics
    Dim Kr As Integer
    Dim lastposx As Integer = 1
    Dim lastposy As Integer = 1
    Dim MuniLP As Integer = 26
    Dim MuniLG As Integer = 56
    Dim Muni As Integer
    Dim p1 As Integer
    Dim p2 As Integer
    Dim anzcom As Integer
    Dim startpc As Integer = 0
    ''' <summary>
    ''' One brush per colour, created once with the form.
    ''' </summary>
    Dim myBrush As SolidBrush = New SolidBrush(Color.Red)
    Dim myBrush2 As SolidBrush = New SolidBrush(Color.Blue)
    Dim myBrush3 As SolidBrush = New SolidBrush(Color.YellowGreen)
    Dim LineW As Integer
    Dim Tracking As Integer = 0 'zum Ziehenvon Linien
    Dim kx, ky As Integer
    Dim lkx As Integer 'last shoot for cross
    Dim korx As Integer = 0 'offsetkorekor
    Dim kory As Integer = 0
    '''''''' declare  of position of lines and shoots in one line
    Dim LGS(200)
    Dim LGSN(200)
    Dim LPS(200)
    Dim LPSN(200)
    Dim Sx As Integer
    Dim Sy As Integer
    Dim dcon As Integer = 0
    ''''''''Variables for serie calculation
    Dim bullet As Double = 4
    Dim global_d_mp_x As String
    Dim global_d_mp_y As String 'Variable shoot befor
    Dim glo_d_MP_X As Integer 'Variable shoot befor as int
    Dim glo_d_MP_Y As Integer 'Variable shoot befor as int
    Dim global_b_x As Integer 'Variable shoot before Shoot befor y
    Dim global_b_y As Integer
    Dim global_b_x2 As Integer 'Variable shoot before Shoot befor
    Dim global_b_y2 As Integer
    Dim global_x As Integer 'Variable for shoot
    Dim global_y As Integer
    Dim global_shoot_akt As Integer 'Variable for shoot number in list
    Dim global_ball_i As Integer
    Dim global_bullet As Double
    Dim global_serie_von As Integer = 1
    Dim global_serie_bis As Integer = 60
    Dim StringToDraw As String = ""
    Dim global_shoot As New List(Of String)
    Dim global_L_res_list As New List(Of String)
    Dim zu As Integer = 0
    Dim global_Ansage As Integer
    Dim global_result_value As String
    Dim global_radius_value As Double
    Dim global_alpha As Integer
    Dim global_Text_Winkel As String
    Dim global_RX_delay As Integer = 0
    Dim t10 As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
