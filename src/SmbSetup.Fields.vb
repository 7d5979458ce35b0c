' Holds the state of a Windows Forms dialog: unit and isotherm-model name lists with default
' selections, rich-text strings that draw each isotherm equation and its parameter units,
' collections grouping per-component controls, and arrays of numeric settings per component and
' per zone. The rich-text labels are built by field initializers from shared header, font and
' symbol fragments, so each fragment must be declared before any string that concatenates it.
' Construction runs the base Form constructor and then MyInitialize, and Dispose releases the
' designer component container before handing off to the base class.
Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

#Region " Fields and properties "

    'To be used for SMB

#Region " Time unit "
    Private TimeUnit() As String = New String() {"s", "min", "h"}
    ''' <summary>
    ''' 1 is the position of "min" in TimeUnit, counting from zero.
    ''' </summary>
    Private DefaultTimeUnit As Integer = 1
#End Region ' Time unit

#Region " Length units "
    Private VelocityUnit() As String = New String() {"mm/s", "mm/min", "mm/h", "cm/s", "cm/min", "cm/h", "m/s", "m/min", "m/h"}
    ''' <summary>
    ''' 4 is the position of "cm/min" in VelocityUnit, counting from zero (mm/s 0, mm/min 1, mm/h 2,
    ''' cm/s 3).
    ''' </summary>
    Private DefaultVelocityUnit As Integer = 4
    Private DefaultFlowRateUnit As Integer = 1
    Private DefaultLengthUnit As Integer = 1
#End Region ' Length units

#Region " Isotherm Type "
    ''' <summary>
    ''' Six model names; the equation strings below come as one Cs and one Q pair for each of them.
    ''' </summary>
    Private IsothermTypes() As String = New String() {"Henry", _
                                                      "Freundlich", _
                                                      "Langmuir(indep.)", _
                                                      "Langmuir", _
                                                      "Langmuir[1]", _
                                                      "Langmuir[2]"}
#End Region ' Isotherm Type

    'Required by the Windows Form Designer

#Region " Labels "

    ' Strings
    Dim _pre As String = "{\rtf1\ansi\ansicpg932\deff0\deflang1033\deflangfe1041"
    Dim _view As String = "\viewkind4\uc1\pard\lang1041"
    ''' <summary>
    ''' _post closes the paragraph and the outer group opened by _pre, so every complete label
    ''' string has to end with it.
    ''' </summary>
    Dim _post As String = "\up0\par}"
    Dim _f0Gothic As String = "{\f0\fnil\fcharset128 MS UI Gothic;}"
    ''' <summary>
    ''' The Symbol font maps Latin letters to Greek, so under \f1 the letter r below draws rho and S
    ''' draws a capital sigma.
    ''' </summary>
    Dim _f1Symbol As String = "{\f1\fnil\fcharset2 Symbol;}"

    ''' <summary>
    ''' Field initializers run in declaration order, so _pre, _view and the font entries must stay
    ''' above these lines; moved below, they would still be Nothing here and the headers would
    ''' silently lose their pieces.
    ''' </summary>
    Dim _Only_Gothic As String = _pre & "{\fonttbl" & _f0Gothic & "}" & _view & "\f0 "
    Dim _Gothic_Symbol As String = _pre & "{\fonttbl" & _f0Gothic & _f1Symbol & "}" & _view & "\f0 "

    Dim _Arial As String = _pre & "{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & _view & "\f0 "
    Dim _ArialNarrow As String = _pre & "{\fonttbl{\f0\fnil\fcharset0 Arial Narrow;}}" & _view & "\f0 "

    Dim _eq As String = "\fs18\up0  = "
    Dim _Csi As String = "\fs18\i\up0 C\i0\dn6\fs16 s\i i"
    Dim _qi As String = "\fs18\i\up0 q\dn6\fs16 i"
    Dim _Ci As String = "\fs18\i\up0 C\dn6\fs16 i"
    Dim _Cistar As String = "\fs18\i\up0 C\dn6\fs16 i\i0\up6 *"
    Dim _rhop As String = "\f1\fs18\i\up0 r\f0\i0\dn6\fs16 p "
    Dim _qmi As String = "\fs18\i\up0 q\i0\dn6\fs16 m\i i "
    Dim _Hi As String = "\fs18\i\up0 H\dn6\fs16 i "
    Dim _Ki As String = "\fs18\i\up0 K\dn6\fs16 i "
    Dim _lki As String = "\fs18\i\up0 k\dn6\fs16 i "
    Dim _rn As String = "\fs16\i0\up6 1/\i n\up2 i "
    Dim _ai As String = "\fs18\up0 a\dn6\fs16 i "

    ''' <summary>
    ''' Henry's two forms differ only in the coefficient fragment (_Ki versus _Hi); the Cs forms of
    ''' Freundlich and Langmuir instead add the _rhop factor.
    ''' </summary>
    Dim rtfHenryCsEq As String = _Only_Gothic & _Csi & _eq & _Ki & _Cistar & _post
    Dim rtfHenryQEq As String = _Only_Gothic & _qi & _eq & _Hi & _Cistar & _post

    Dim rtfHenryCsPara1Unit As String = _Arial & "\fs16   -\up6 " & _post
    Dim rtfHenryQPara1Unit As String = _ArialNarrow & "\f0\fs16 m\up6\fs15 3\up0\fs16  / kg" & _post
    Dim rtfHenryPara2Unit As String = ""

    Dim rtfFreundlichCsEq As String = _Gothic_Symbol & _Csi & _eq & _rhop & _lki & _Cistar & _rn & _post
    Dim rtfFreundlichQEq As String = _Only_Gothic & _qi & _eq & " " & _lki & _Cistar & _rn & _post

    ''' <summary>
    ''' The A part carries the header but no closing brace, and each B part ends with _post, so a
    ''' usable label is A followed by a B, with any inserted text between them.
    ''' </summary>
    Dim rtfFreundlichPara1UnitA As String = _ArialNarrow & "\fs16 "
    Dim rtfFreundlichCsPara1UnitB As String = "\up6\fs15 1\fs16 -\fs15 1\fs16 /\i n\i0\up0\fs2  \fs16\up0 m\up6 -\fs15 3+\fs15 3\fs16 /\i n\i0" & _post
    Dim rtfFreundlichQPara1UnitB As String = "\up6\fs15 1\fs16 -\fs15 1\fs16 /\i n\i0\up0\fs2  \fs16 kg\up6\fs16 -\fs15 1\fs2  \fs16\up0 m\up6\fs15 3\fs16 /\i n\i0" & _post
    Dim rtfFreundlichPara2Unit As String = _Arial & "\fs16   -\up6 " & _post

    ''' <summary>
    ''' The four Langmuir variants differ only in the denominator: this one has a plain 1 + a C*
    ''' term, Langmuir adds a sigma sum, and [1] and [2] add a sigma with a (1) or (2) subscript.
    ''' </summary>
    Dim rtfLangmuir_i_CsEq As String = _Gothic_Symbol & _Csi & _eq & _rhop & _qmi & _ai & _Ci & _
                                       "\up6\i0 *\up0\fs18  /(1 + \i a\dn6\fs16 i " & _
                                       _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuir_i_QEq As String = _Only_Gothic & _qi & _eq & _qmi & _ai & _Ci & _
                                      "\up6\i0 *\up0\fs18  /(1 + \i a\dn6\fs16 i " & _
                                      _Cistar & "\up0\fs18 )" & _post

    Dim rtfLangmuirCsEq As String = _Gothic_Symbol & _Csi & _eq & _rhop & _qmi & _ai & _Ci & _
                                    "\up6\i0 *\up0\fs18  /(1 + \f1 S\i\f0  a\dn6\fs16 i " & _
                                    _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuirQEq As String = _Gothic_Symbol & _qi & _eq & _qmi & _ai & _Ci & _
                                   "\up6\i0 *\up0\fs18  /(1 + \f1 S\i\f0  a\dn6\fs16 i " & _
                                   _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuir1CsEq As String = _Gothic_Symbol & _Csi & _eq & _rhop & _qmi & _ai & _Ci & _
                                    "\up6\i0 *\up0\fs18  /(1 + \f1 S\dn6\f0\fs16 (1)\i" & _ai & _
                                    _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuir1QEq As String = _Gothic_Symbol & _qi & _eq & _qmi & _ai & _Ci & _
                                   "\up6\i0 *\up0\fs18  /(1 + \f1 S\dn6\f0\fs16 (1)\i" & _ai & _
                                   _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuir2CsEq As String = _Gothic_Symbol & _Csi & _eq & _rhop & _qmi & _ai & _Ci & _
                                    "\up6\i0 *\up0\fs18  /(1 + \f1 S\dn6\f0\fs16 (2)\i" & _ai & _
                                    _Cistar & "\up0\fs18 )" & _post
    Dim rtfLangmuir2QEq As String = _Gothic_Symbol & _qi & _eq & _qmi & _ai & _Ci & _
                                   "\up6\i0 *\up0\fs18  /(1 + \f1 S\dn6\f0\fs16 (2)\i" & _ai & _
                                   _Cistar & "\up0\fs18 )" & _post

    ''' <summary>
    ''' Langmuir reuses Henry's parameter-1 unit strings unchanged.
    ''' </summary>
    Dim rtfLangmuirCsPara1Unit As String = rtfHenryCsPara1Unit
    Dim rtfLangmuirQPara1Unit As String = rtfHenryQPara1Unit
    ''' <summary>
    ''' Same split as the Freundlich A and B pair: Para2UnitB only supplies the closing _post.
    ''' </summary>
    Dim rtfLangmuirPara2UnitA As String = _ArialNarrow & "\fs16 m\up6\fs15 3\fs2  \fs16\up0 /\fs2  \fs16 "
    Dim rtfLangmuirPara2UnitB As String = _post


    Dim rtfKfavUnitLbl As String = _Only_Gothic & "\i\fs16\i0\dn6 f\up0\fs2  \fs18\i a\i0\fs2  \fs18\dn6 v \up0\i0 in " & _post

#End Region ' Labels

#Region " Factory Isotherm Settings "
    ''' <summary>
    ''' These Collection objects are indexed from 1, unlike the arrays further down, which start at
    ''' 0.
    ''' </summary>
    Private CompLbl As New Collection
    Private CompName As New Collection
    Private IsothermCmb As New Collection

    Private Para1 As New Collection
    Private Para1Unit As New Collection
    Private Para2 As New Collection
    Private Para2Unit As New Collection

#End Region ' Factory Isotherm Settings

#Region " Kfav Setting "
    Private CompLbl2 As New Collection
    Private CompName2 As New Collection
    Private KfavTxt As New Collection
#End Region ' Kfav Setting

#Region " Loading Concentration "
    Private CompLbl3 As New Collection
    Private ConcF As New Collection
    Private Conc0 As New Collection
    Private ConcD As New Collection
#End Region ' Loading Concentration

#Region " Zone One &Two Q "

    Private CompLbl4 As New Collection
    Private CompName4 As New Collection
    Private Parameter As New Collection

#End Region ' Zone One &Two

#End Region ' Fields and properties

#Region " Save Load Numeric control "

    Private DataFileDescription0 As String = "# Chrom & SMB data file"
    Private DataFileDescription As String = "# Jalnovia data file"

    Private SolidPhaseVar As String = "Cs"

    ''' <summary>
    ''' Seven slots, indices 0 to 6, matching the (6) bounds of the arrays below; only slot 0 has a
    ''' default model.
    ''' </summary>
    Private Isotherms() As String = New String() {"Henry", "", "", "", "", "", ""}
    Private MaxNumComp As Integer = 6
    ''' <summary>
    ''' VB array bounds are upper bounds: (nZone, 6) gives nZone+1 rows of 7 labels, and each (6)
    ''' array holds 7 values even though MaxNumComp is 6.
    ''' </summary>
    Private AlphaBetaLbl(nZone, 6) As Label
    Private Parameter1(6) As Decimal
    Private Parameter2(6) As Decimal
    Private Para2NonZero(6) As Decimal
    Private aKfav(6) As Decimal
    Private CF(6) As Decimal
    Private CD(6) As Decimal
    Private C0(6) As Decimal
    Private Porosity As Decimal = 0.46D
    Private S As Decimal = 20
    ''' <summary>
    ''' n, Q and v hold one value per zone, indices 0 to nZone.
    ''' </summary>
    Private n(nZone) As Integer

    Private Q(nZone) As Decimal
    Private v(nZone) As Decimal
    Private TShift As Decimal = 10
    Private vS As Decimal = 1

#End Region ' Save Load 

#Region " Sim Setting "
    Private Modified As Boolean = False

#End Region ' Sim Setting

#Region "Auto calculate Gamma"


    'Radio button "Beta Mode "


#End Region ' Auto calculate Gamma

    Public Sub New()
        ' VB requires the MyBase.New call to come first in the constructor; MyInitialize then runs
        ' on an already constructed form.
        MyBase.New()
        MyInitialize()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only when disposing is True; on the finalizer path (False)
        ' they may already be gone, so only the base call runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so that Form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class ' SmbSetup
