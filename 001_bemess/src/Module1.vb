' Declares the program's shared state as public module fields. These cover file and path names,
' settings, mesh geometry, per-element moment, shear and reinforcement envelopes, and load and
' support tables. No methods are defined here, so every routine reads and writes these fields
' directly. Values persist between calls, and each routine sees whatever another routine last
' stored. Most element arrays take their upper bound from ElementCapacity, which is read only
' once, when the module initializes. Assigning a new value to it later does not resize them.
Option Explicit On
Option Strict Off
Module Module1

    Public bildschirmkoordinaten As Integer = 0
    Public wert_1 As Integer = 0
    Public legende_werte(26) As Single
    Public sta_nicht_starten As Integer = 0
    Public legende_text(3, 2) As String
    Public activation_code As Single = 0%
    ''' <summary>
    ''' Fixed at 101 rows (0 to 100), independent of ElementCapacity. Code that copies
    ''' NodeCoordinates into it must stay within that row bound.
    ''' </summary>
    Public UndeformedCoordinates(100, 3) As Single
    Public fem_name As String
    Public sta_name As String
    Public dxf_name As String
    Public setting_name As String
    ''' <summary>
    ''' Shared field initializers run in declaration order, so this must stay above every array that
    ''' uses it. With 200, each such array gets indices 0 to 200, which is 201 entries. If it were
    ''' declared below them, it would still be 0 when they are created, and each would get a single
    ''' slot.
    ''' </summary>
    Public ElementCapacity As Integer = 200
    Public ngrup As Integer = 10
    Public neck As Integer = 200
    Public layer_name As String
    Public lastfall As Integer = 1
    Public anzahl_farben As Integer
    Public dxf_masstab As Single = 1
    ''' <summary>
    ''' Gives 201 rows of 21 columns (0 to 20), indexed by element slot.
    ''' </summary>
    Public bemess(ElementCapacity, 20) As Single
    ''' <summary>
    ''' Its bound of 1000 is a literal, so it does not follow ElementCapacity.
    ''' </summary>
    Public ElementFlags(1000) As Integer
    Public MomentXGroup(ElementCapacity) As Single
    Public MomentYGroup(ElementCapacity) As Single
    Public MomentXYGroup(ElementCapacity) As Single
    ''' <summary>
    ''' This and the following arrays through my_mxymin are parallel arrays over the same element
    ''' index range. Entry i in each one belongs to the same element slot.
    ''' </summary>
    Public mx_max(ElementCapacity) As Single
    Public my_mxmax(ElementCapacity) As Single
    Public mxy_mxmax(ElementCapacity) As Single
    Public mx_min(ElementCapacity) As Single
    Public my_mxmin(ElementCapacity) As Single
    Public mxy_mxmin(ElementCapacity) As Single
    Public my_max(ElementCapacity) As Single
    Public mx_mymax(ElementCapacity) As Single
    Public mxy_mymax(ElementCapacity) As Single
    Public my_min(ElementCapacity) As Single
    Public mx_mymin(ElementCapacity) As Single
    Public mxy_mymin(ElementCapacity) As Single
    Public mxy_max(ElementCapacity) As Single
    Public mx_mxymax(ElementCapacity) As Single
    Public my_mxymax(ElementCapacity) As Single
    Public mxy_min(ElementCapacity) As Single
    Public mx_mxymin(ElementCapacity) As Single
    Public my_mxymin(ElementCapacity) As Single
    Public fxz_g(ElementCapacity) As Single
    Public fxz_max(ElementCapacity) As Single
    Public fxz_min(ElementCapacity) As Single
    Public fyz_g(ElementCapacity) As Single
    Public fyz_max(ElementCapacity) As Single
    Public fyz_min(ElementCapacity) As Single
    ''' <summary>
    ''' Seven columns (0 to 6) per index.
    ''' </summary>
    Public NodeValues(ElementCapacity, 6) As Single
    Public SteelTopX(ElementCapacity) As Single
    Public SteelTopY(ElementCapacity) As Single
    Public SteelBottomX(ElementCapacity) As Single
    Public SteelBottomY(ElementCapacity) As Single
    Public activation As Integer = 0
    Public layer_dimension_alt As Integer = 28
    ''' <summary>
    ''' Sized by ElementCapacity, so node indices share the element limit of 200.
    ''' </summary>
    Public NodeCoordinates(ElementCapacity, 3) As Single
    Public ElementNodes(ElementCapacity, 8) As Integer
    Public ElementGroups(ElementCapacity) As Integer
    Public GroupTypes(100, 5) As Integer
    Public asta As Integer = 0
    Public einlesen_abbrechen As Integer = 0
    Public BufferA(10000) As Byte
    Public BufferB(1000) As Byte
    Public BufferC(100) As Byte
    Public KblCounter As Integer = 1
    Public itim As Integer = 0
    Public activation_real As Integer
    Public axx_erste_zahl(1000) As Integer
    Public registration_code As Integer = 0
    ''' <summary>
    ''' Both paths begin with a backslash, so they are meant to be appended to a base directory
    ''' string, not used on their own.
    ''' </summary>
    Public csv_name As String = "\Database\CSV"
    Public binaer_name As String = "\Database\BIN"
    Public anzahl_zeilen As Integer = 20
    Public anzahl_spalten As Integer = 50
    ''' <summary>
    ''' Relies on the declaration order above: 50 + 2 gives bound 52, which is 53 entries. GridY
    ''' gets 20 + 2, which is 23 entries.
    ''' </summary>
    Public GridX(anzahl_spalten + 2) As Integer
    Public GridY(anzahl_zeilen + 2) As Integer
    Public layer_dimension As Integer = 28
    Public Mu2 As Integer = 122
    Public Mu3 As Integer = 12243
    Public Mu4 As Integer = 1223
    Public matrix(4, 4) As Single
    Public AxGroup(ElementCapacity, 2) As Single
    ''' <summary>
    ''' Three columns (0 to 2) per element, matching AxGroup and a_x_max.
    ''' </summary>
    Public a_x_min(ElementCapacity, 2) As Single
    Public a_x_max(ElementCapacity, 2) As Single
    Public ShearForceGroup(ElementCapacity) As Single
    Public vz_min(ElementCapacity) As Single
    Public vz_max(ElementCapacity) As Single
    ''' <summary>
    ''' These scalars hold one value at a time. A routine reading them gets whatever the last writer
    ''' stored, for example for the current element.
    ''' </summary>
    Public MomentX As Single
    Public MomentY As Single
    Public MomentXY As Single
    Public ShearXZ As Single
    Public ShearYZ As Single
    Public alpha_x_ebene As Single
    Public alpha_y_ebene As Single
    Public z_ebene As Single
    Public AscArea As Single
    Public schubbereich As Single
    Public TauSp As Single
    Public element As Integer
    Public layer_zulaessig As Integer = 0
    Public layer_seite As Integer = 1
    Public layer_seite_gesamt As Integer = 1
    Public EdgeLines(100, 2) As Integer
    ''' <summary>
    ''' In VB.NET a single As clause applies to every name in the list, so all five are Integer. The
    ''' same holds for the String lists that follow.
    ''' </summary>
    Public ElementIndex, icombo1, icombo2, icombo3, nrand As Integer
    Public wert As Single
    Public element_typ, beton1, betonstahl, schalendicke As String
    ''' <summary>
    ''' Numeric inputs are kept as text. Option Strict Off lets them convert implicitly in
    ''' arithmetic, and text that is not a number throws InvalidCastException at that point.
    ''' </summary>
    Public betondeckung_unten, betondeckung_oben, staendige_lasten As String
    Public sapppath1_haupt As String
    Public sAppPath1 As String
    Public dummy As String
    Public notepad_pfad As String

    Public beton As Single
    Public stahl As Single
    Public EffectiveDepthBottom As Single
    Public EffectiveDepthTop As Single
    Public d_stuetze As Single
    Public d_wand As Single
    Public du_balken As Single
    Public do_balken As Single
    Public language As String
    Public netzwerk_path As String
    Public meansstruktur As String
    Public meansstl As String
    Public meansdxf As String
    Public meansstep As String
    Public meansiges As String
    Public meansprinter As String
    Public meansdxf_filename As String
    Public meansstruktur_filename As String

    Public GroupNumber As Integer

    Public name_meansv11 As String
    Public name_cadsystem As String
    Public name_editor As String
    Public beiwert_staendige_lasten As String
    Public beiwert_veraenderliche_lasten As String
    Public cad_system As String
    Public fem_system As String
    Public layer1 As Integer
    Public farben_gedreht As Integer
    Public lastfall_vers As Integer
    Public lastfall_spanel As Integer
    Public lastfall_ende_vers As Integer
    Public nver As Integer
    Public nspan As Integer
    Public ZLabel As String
    Public max_g_lastfall As Integer

    Public hundert_tage_version As Integer
    Public itage_vorgabe As Integer
    Public idemo_ende As Integer
    Public usb_dongle As Integer
    Public itage As Integer
    Public neue_lizenzbox As Integer
    Public lean_class As Integer
    Public mdatediff_datei As Integer
    Public mdatediff_reg As Integer
    Public itage_wird_genommen As Integer
    Public seriennummer As Integer
    Public seriennummer1 As Integer
    Public seriennummer2 As Integer
    Public seriennummer3 As Integer
    Public seriennummer4 As Integer
    Public mk1 As String
    Public mk2 As String
    Public mk3 As String
    Public mdate As String
    Public festplattennummer As Integer
    Public idemo As Integer
    Public idemo_weiter As Integer
    Public means_version As Integer
    Public wert_string As String
    Public zweitesmal_installieren As Integer
    Public datei_name As String
    Public datei_filename As String
    Public KbS As Integer
    Public KblCounter2 As Integer
    Public KblCounter3 As Integer
    Public LoadZoneCount As Integer

    Public layer_aktuell As Integer
    Public layer_merken As Integer
    Public mku_testversion As Integer

    Public layer_aktuell_zeile As Integer
    Public layer_aktuell_spalte As Integer
    Public layer_aktuell_alt As Integer
    Public nelka As Integer

    Public qb1 As String
    Public qb2 As String
    Public qb3 As String
    Public qbdate As String

    Public in7ka_status As Integer

    Public color_modus As Integer = 0
    Public wert_color As Integer = 15
    Public zoomfaktor As Single = 1

    Public farbe_legende(20) As Integer
    ''' <summary>
    ''' Allocated at module initialization as 50001 × 4 × 21 = 4,200,084 Singles, about 16.8 MB,
    ''' whether or not any loads are read.
    ''' </summary>
    Public LoadValues(50000, 3, 20) As Single
    Public LoadCaseInfo(20, 2) As Integer
    Public SupportValues(50000, 3) As Single
    Public nlast As Integer = 1
    ''' <summary>
    ''' Equals the last-dimension bound of LoadValues and the first bound of LoadCaseInfo, both 20.
    ''' A load-case index above 20 throws IndexOutOfRangeException unless those arrays are enlarged
    ''' too.
    ''' </summary>
    Public nlast_zulaessig As Integer = 20
    Public ilast As Integer = 1
    Public textgroesse As Single = 5
    ''' <summary>
    ''' Its 200 rows are a literal, so it does not grow with ElementCapacity.
    ''' </summary>
    Public SectionResults(200, 20) As Single

    Public wertc As Integer = 0
    Public kontroll_ausdruck As Integer = 0

End Module
