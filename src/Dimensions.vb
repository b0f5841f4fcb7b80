''' <summary>
''' Holds the program's shared state as module-level fields and constants: run settings, file names
''' and paths, year ranges and record counts per data kind, station and structure tables, and
''' fixed-size result arrays, all visible everywhere without qualification. Because module members
''' are shared, every caller reads and writes the same single copy, so a value is only as current as
''' the last code that assigned it, and readers depend on writers having run first. Arrays are
''' allocated at their declared upper bounds when the module is first touched and are not resized
''' anywhere in this module. Fields start at their type defaults (0, False, Nothing). The one method
''' blanks part of a row of weighted IDs, and the structure defines a record of three Integers.
''' </summary>
Module Dimensions
    Public DDHFileHeaderRecord As String
    ''' <summary>
    ''' Declared with upper bound 0, so it holds exactly one element at index 0; storing more
    ''' comment records needs a ReDim by the code that fills it.
    ''' </summary>
    Public DDHFileCommentRecords(0) As String
    ''' <summary>
    ''' Nothing until a DataTable is assigned, so touching Rows or Columns before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Public DDHFileData As DataTable
    Public WizardDefaultScenarioFolder As String
    ''' <summary>
    ''' Bound 1000 gives 1001 slots, indices 0 to 1000, each starting as Nothing rather than an
    ''' empty string.
    ''' </summary>
    Public hid(1000) As String
    ''' <summary>
    ''' Both flag arrays share upper bound 31, giving 32 Short slots (0 to 31) that start at 0, so
    ''' an index valid in one is valid in the other.
    ''' </summary>
    Public intFlg(31) As Short
    Public intFgLine(31) As Short
    Public DailyDataViewFileName As String
    Public DailyDataViewDataType As String
    Public DailyDataViewLocationNum As Short
    Public DailyDataViewLocationNumt As Short
    Public DailyDataViewWindowTitle As String
    Public DailyDataViewCaption1 As String
    Public DailyDataViewCaption2 As String
    Public DailyDataViewMonthlyFunction As Short
    Public strRepCrop(5) As String
    ''' <summary>
    ''' Both start False and stay False until some other code sets them.
    ''' </summary>
    Public str_sync_ok As Boolean
    Public cli_sync_ok As Boolean
    Public new_data_saved As Boolean    'Plugin Manager determines if another plugin sucessfully
    'changes the state database
    Public NumSta As Short  'denotes number of weather stations in WS_actsat.WEATHER_STATION table
    Public NumStr As Short  'denotes number of control structures in WS_actstr.CONTROL_STRUCTURES table
    Public ClimStaExists As Short  'denotes if any NLDAS climate stations exists in SMS.NLDAS_WEATHER_STATION table
    Public BlendStaCancel As Short  'denotes if blend stations were selected in procnearst.frm
    Public ComingFromCropDist As Boolean  'denotes that we came from cropdist in climdata
    Public CloseAsk_frmClimInfo As Boolean  'denotes if frmClimInfo should invoke windows close system
    Public ExitFlagfrmClimWts As Short  '1 means we came from frmClimInfo.frm
    Public ExitFlagfrmCropDist As Short  '1 means we came from DataSource.frm
    ''' <summary>
    ''' Each of these unprefixed arrays has 90 by 101 slots (0 to 89, 0 to 100), 9090 Singles; the
    ''' bs-prefixed arrays below use first bound 90, one row more, so row 90 there has no
    ''' counterpart here.
    ''' </summary>
    Public adiwr(89, 100) As Single
    Public excu(89, 100) As Single
    Public exiwr(89, 100) As Single
    ''' <summary>
    ''' First bound 5 gives only 6 rows against the 90 rows of adiwr and excu, so the same first
    ''' index cannot be used across both groups beyond 5.
    ''' </summary>
    Public uncu(5, 100) As Single
    Public uniwr(5, 100) As Single
    Public uniwrad(5, 100) As Single
    Public uncuad(5, 100) As Single
    Public adcu(89, 100) As Single
    ''' <summary>
    ''' Each of these Double tables is 6 by 6, 36 values, indices 0 to 5 in both dimensions.
    ''' </summary>
    Public acres(5, 5) As Double
    Public irrcu(5, 5) As Double
    Public rescul(5, 5) As Double
    Public rescun(5, 5) As Double
    Public expcul(5, 5) As Double
    Public expcun(5, 5) As Double
    Public stoccul(5, 5) As Double
    Public livecul(5, 5) As Double
    Public municul(5, 5) As Double
    Public minecul(5, 5) As Double
    Public thercul(5, 5) As Double
    Public cn(3) As Single
    ''' <summary>
    ''' These 91 by 101 tables (0 to 90, 0 to 100) line up with iwdsum and iwdbas, which also stop
    ''' at 90.
    ''' </summary>
    Public bsadcu(90, 100) As Single
    Public bsadiwr(90, 100) As Single
    Public bsexcu(90, 100) As Single
    Public bsexiwr(90, 100) As Single
    ''' <summary>
    ''' One-dimensional, 101 entries each; the second index of the two-dimensional tables above also
    ''' runs to 100, so one index works in both.
    ''' </summary>
    Public bsuncu(100) As Single
    Public bsuniwr(100) As Single
    Public bsuncuad(100) As Single
    Public bsuniwrad(100) As Single
    Public iwdsum(90) As Short
    Public bsacres(100) As Double
    Public bsirrcu(100) As Double
    Public bsirriwd(100) As Double
    Public bsrescul(100) As Double
    Public bsrescun(100) As Double
    Public bsexpcul(100) As Double
    Public bsexpcun(100) As Double
    Public bsstoccul(100) As Double
    Public bslivecul(100) As Double
    Public bsmunicul(100) As Double
    Public bsminecul(100) As Double
    Public bsthercul(100) As Double
    Public bsfishcul(100) As Double
    Public bsfishcun(100) As Double
    Public bsreccul(100) As Double
    Public bsreccun(100) As Double
    '*** Control Structure Stuff
    Public divstr(900) As String
    Public divna(900) As String
    '*** PPT stuff
    Public idcodep(300) As Integer
    '*** Frost Date ***
    Public idcodef(300) As Integer
    '*** Temperature stuff
    Public idcodet(300) As Integer
    '*** Climate Station Info Stuff ***
    Public dddID(900) As String
    Public tmxID(900) As String
    Public tmnID(900) As String
    Public pdyID(900) As String
    Public wndID(900) As String
    Public vapID(900) As String
    Public solID(900) As String
    Public DailyDataViewLocationID(900) As String
    Public idcodetmx(300) As Short
    Public idcodetmn(300) As Short
    Public idcodepdy(300) As Short
    Public idcodewnd(300) As Short
    Public idcodevap(300) As Short
    Public idcodesol(300) As Short
    ''' <summary>
    ''' Latitude, elevation and heights are kept as String like the names, so any arithmetic depends
    ''' on conversion where they are read, and an unset slot is Nothing.
    ''' </summary>
    Public StaID(900) As String
    Public StaName(900) As String
    Public Sta_IDName(900) As String
    Public StaLat(900) As String
    Public StaElev(900) As String
    Public StaLoc1(900) As String
    Public StaLoc2(900) As String
    Public StaHt1(900) As String
    Public StaHt2(900) As String
    Public StrID(900) As String
    Public StrName(900) As String
    Public Str_IDName(900) As String
    Public StrLat(900) As String
    Public StrElev(900) As String
    Public StrLoc1(900) As String
    Public StrLoc2(900) As String
    ''' <summary>
    ''' Counts are stored as String here, one per structure slot 0 to 900.
    ''' </summary>
    Public NumWts(900) As String
    Public StrCDSIDName(900) As String
    ''' <summary>
    ''' 901 by 151 Singles, 136051 values, about 544 KB allocated whether or not any structure is
    ''' loaded.
    ''' </summary>
    Public StrCDSAcreage(900, 150) As Single
    ''' <summary>
    ''' All five share the shape 901 by 6; ClearWtdClimID blanks only columns 1 to 5 of WtdClimID,
    ''' leaving column 0 and the other four arrays unchanged.
    ''' </summary>
    Public WtdClimID(900, 5) As String
    Public TmpWt(900, 5) As String
    Public PptWt(900, 5) As String
    Public OroTmpAdj(900, 5) As String
    Public OroPptAdj(900, 5) As String
    Public igraph(10, 6) As Short
    ''' <summary>
    ''' Bounds here (1500, and 1700 for strwr1 to strwr3) exceed the 900 used by the structure
    ''' arrays, so their indexes are not interchangeable with structure indexes.
    ''' </summary>
    Public strret1(1500) As String
    Public strret2(1500) As String
    Public strret3(1500) As String
    Public streff(900) As String
    Public StrSoil(900) As String
    Public strdiv(900) As String
    Public stracr(900) As String
    Public strwr1(1700) As String
    Public strwr2(1700) As String
    Public strwr3(1700) As String
    Public cropno As Short
    Public cropname As String
    Public LongCropName As String
    Public divno As Short
    ''' <summary>
    ''' Integer while climno1 is Short, so a value above 32767 fits in climno but overflows when
    ''' assigned to climno1.
    ''' </summary>
    Public climno As Integer
    Public climno1 As Short
    Public nret As Short
    Public isame As Short
    Public openf As String
    Public ExternalTextEditorExists As Boolean
    Public ExternalTextEditorCommandString As String
    Public seloption As Short
    Public seloption1 As Short
    Public othsw As Short
    Public CLIMSW As Short
    Public ilogsw As Short
    Public icrop1 As Short
    Public NumCropCoeff As Short
    Public NumDataViewRecords As Short
    Public CreateAWASFile As Boolean
    Public iscensel As Short
    Public scenfl As String
    Private selid1 As Short
    Public selid2 As Short
    Public temporary_file As String
    Public IMAPCH As Short
    Public tfilen As String
    Public ioption As Short
    Public iprec As Short
    Public iclim As Short
    Public iwatsup As Short
    Public TMPiwatsup As Short
    Public inpsum As Short
    Public iout1 As Short
    Public s4WBStrID As String
    Public iddc As Short
    Public iwrad As String
    Public TMPiwrad As String
    Public intInpBegYr As Short
    Public intInpEndYr As Short
    Public intRecBegYr As Short
    Public intRecEndYr As Short
    Public intGrphBegYr As Short
    Public intGrphEndYr As Short
    Public intGrphNumYr As Short
    Public intskip As Short
    Public iflood As Short
    Public idrain As Short
    Public imiss2 As Short
    Public TMPidrain As Short
    Public TMPimiss2 As Short
    Public scencom1 As String
    Public scencom2 As String
    Public scencom3 As String
    ''' <summary>
    ''' Each TMP-prefixed field has the same type as the field with the same root name, so
    ''' assignment between the two needs no conversion.
    ''' </summary>
    Public TMPismcar As Single
    Public ismcar As Single
    Public TMPismsw As Short
    Public ismsw As Short
    Public is1 As Single
    Public is2 As Single
    Public is3 As Single
    Public TMPis1 As Single
    Public TMPis2 As Single
    Public TMPis3 As Single
    Public iprytsm As Short
    Public TMPiprytsm As Short
    Public ipresim As Short
    Public TMPipresim As Short
    Public tmpLat As String
    Public tmpElev As String
    Public reservef(200) As String
    ''' <summary>
    ''' The county and basin tables below all use first bound 40, giving 41 rows indexed 0 to 40.
    ''' </summary>
    Public ctyname(40) As String
    Public hucname(40) As String
    Public livect(40) As Short
    Public liveuse(40, 10) As Single
    Public livename(40, 10) As String
    ''' <summary>
    ''' 41 by 11 by 51 by 13 Integers is 299013 values, roughly 1.2 MB; spondcu has the same shape
    ''' and size.
    ''' </summary>
    Public livepop(40, 10, 50, 12) As Integer
    Public spondct(40) As Short
    Public spondcal(40) As Short
    Public spondna(40, 10) As String
    Public spondcu(40, 10, 50, 12) As Integer
    Public resct(40) As Short
    Public rescal(40) As Short
    Public resna(40, 20) As String
    Public resinc(40, 20) As Short
    ''' <summary>
    ''' 41 by 21 by 51 by 13 Integers is 570843 values, about 2.3 MB; expcu below has the same
    ''' shape.
    ''' </summary>
    Public rescu(40, 20, 50, 12) As Integer
    Public munuse(40, 4) As Single
    Public munrat(40, 4) As Single
    Public munpop(40, 50) As Integer
    Public per(40, 50) As Single
    ''' <summary>
    ''' These three Single tables are 41 by 51 by 13, 27183 values each, sharing their first two
    ''' bounds with per.
    ''' </summary>
    Public pp(40, 50, 12) As Single
    Public MINCU(40, 50, 12) As Single
    Public THERMCU(40, 50, 12) As Single
    Public expct(40) As Short
    Public expna(40, 20) As String
    Public expinc(40, 20) As Short
    Public expcu(40, 20, 50, 12) As Integer
    ''' <summary>
    ''' Short, so each stored value must lie between -32768 and 32767, a narrower range than the
    ''' Integer tables rescu and expcu.
    ''' </summary>
    Public fwcu(40, 50, 12) As Short
    'reaches for each stream reach/mile (mile)--cobrd.sit now
    Public reccu(40, 50, 12) As Short
    'recreation cu for each mile of wild and scenic river designation
    Public iwdbas(90) As Short
    'CROP DISTRIBUTION STUFF
    Public croptyp(50) As Short
    Public CUtyp(50) As Short
    'pptst=monthly,txty=yearly data, lptty=yearly data
    Public MonthlyData(100, 12) As String
    'hmtmp=monthly data, htyy= yearly data, frstd=yearly data, lyty= yearly data
    'met=daily data
    Public dailydata(100, 12, 31) As String
    ''' <summary>
    ''' Second bound 13 gives 14 columns, one more than MonthlyData.
    ''' </summary>
    Public sumtab(100, 13) As Single
    Public cropdata(50) As String
    ''' <summary>
    ''' Same 51 by 51 shape but different element types: UserData1 stores Short, userdata2 stores
    ''' Single.
    ''' </summary>
    Public UserData1(50, 50) As Short
    Public userdata2(50, 50) As Single
    Public acreage(100) As String
    ''' <summary>
    ''' cropacreage holds text and cropdist holds Single, both 101 by 31, so moving values between
    ''' them needs conversion.
    ''' </summary>
    Public cropacreage(100, 30) As String
    Public cropdist(100, 30) As Single
    Public bd1_output_parameter_long(30) As String
    Public bd1_output_parameter_short(30) As String
    Public errflg As Short
    Public iyrflg As Short
    Public wdt As Short
    Public numwd As Short
    Public isel As Short
    Public selid As Short
    Public inumt As Integer
    Public inump As Integer
    Public inumf As Integer
    Public inumc As Integer
    Public ischg As Short
    Public icount As Integer
    Public ILIN As Short
    Public intChartFlag As Short
    Public saveopt As Short
    Public p2f As Short
    Public p1f As Short
    Public p3f As Short
    Public t2F As Short
    Public t1f As Short
    Public t3f As Short
    Public fd2f As Short
    Public fd1f As Short
    Public fd3f As Short
    Public inst As Short
    Public inst1 As Short
    Public scenariotab As String
    Public installation_drive_letter As String
    ''' <summary>
    ''' Path strings are Nothing until set; joining with &amp; treats Nothing as an empty string, so
    ''' an unset path silently yields a relative name rather than an error.
    ''' </summary>
    Public datapath As String
    Public gispath As String
    Public wdatapath As String
    Public gdatapath As String
    Public cdatapath As String
    Public ydatapath As String
    Public sjdatapath As String
    Public wodatapath As String
    Public godatapath As String
    Public codatapath As String
    Public yodatapath As String
    Public sjodatapath As String
    Public InpFile1 As String
    Public tddhpath As String
    Public iover As Short
    Public scenfull As String
    Public scenario As String
    Public intTempView As Short
    Public totwr As Short
    Public select1 As String
    Public irf As Short
    Public ioutop As Short
    Public deyr As Short
    Public dsyr As Short
    Public dyrs As Short
    Public dsyrnew As Short
    Public deyrnew As Short
    Public ctyct As Short
    Public itempi As Short
    Public tmpyb As Short
    Public tmpye As Short
    Public TmpYrFlg As Short
    Public pptyb As Short
    Public pptye As Short
    Public PptYrFlg As Short
    Public fdyb As Short
    Public fdye As Short
    Public fdYrFlg As Short
    Public cdsyb As Short
    Public cdsye As Short
    Public cdsYrFlg As Short
    Public cdsUnits As String
    Public cdsYearType As String
    Public cdsNumStr As Short
    ''' <summary>
    ''' Month and year bounds are Short while the record counts ddhnum and ddhnumt are Integer, so
    ''' counts above 32767 still fit.
    ''' </summary>
    Public ddhme As Short
    Public ddhmb As Short
    Public ddhyb As Short
    Public ddhye As Short
    Public ddhnum As Integer
    Public ddhnumt As Integer
    Public ddhYrFlg As Short
    Public pvhYrFlg As Short
    Public pvhme As Short
    Public pvhmb As Short
    Public pvhyb As Short
    Public pvhye As Short
    Public pvhnum As Integer
    Public pvhnumt As Integer
    Public ipyye As Short
    Public ipyyb As Short
    Public ipymb As Short
    Public ipyme As Short
    Public ipynum As Integer
    Public ipynumt As Integer
    Public admme As Short
    Public admmb As Short
    Public admyb As Short
    Public admye As Short
    Public admYrFlg As Short
    Public addme As Short
    Public addmb As Short
    Public addyb As Short
    Public addye As Short
    Public addYrFlg As Short
    Public dddme As Short
    Public dddmb As Short
    Public dddyb As Short
    Public dddye As Short
    Public dddwyr As Short
    Public dddnum As Integer
    Public dddnumt As Integer
    Public inumh As Integer
    Public tmxye As Short
    Public tmxyb As Short
    Public tmxmb As Short
    Public tmxme As Short
    Public tmxwyr As Short
    Public tmxnum As Integer
    Public tmxnumt As Integer
    Public tmnye As Short
    Public tmnyb As Short
    Public tmnmb As Short
    Public tmnme As Short
    Public tmnwyr As Short
    Public tmnnum As Integer
    Public tmnnumt As Integer
    Public pdyye As Short
    Public pdyyb As Short
    Public pdymb As Short
    Public pdyme As Short
    Public pdywyr As Short
    Public pdynum As Integer
    Public pdynumt As Integer
    Public wndye As Short
    Public wndyb As Short
    Public wndmb As Short
    Public wndme As Short
    Public wndwyr As Short
    Public wndnum As Integer
    Public wndnumt As Integer
    Public vapye As Short
    Public vapyb As Short
    Public vapmb As Short
    Public vapme As Short
    Public vapwyr As Short
    Public vapnum As Integer
    Public vapnumt As Integer
    Public solye As Short
    Public solyb As Short
    Public solmb As Short
    Public solme As Short
    Public solwyr As Short
    Public solnum As Integer
    Public solnumt As Integer
    Public tmxcom As String
    Public tmncom As String
    Public pdycom As String
    Public wndcom As String
    Public vapcom As String
    Public solcom As String
    Public admcom As String
    Public histcom As String
    Public pvhcom As String
    Public dddcom As String
    Public ipycom As String
    Public pvhsw As Short
    Public presw As Short
    Public intGraphGW As Short
    Public intGraphEff As Short
    Public idaily As Short
    Public TMPidaily As Short
    Public sumfrm As Short
    Public sumall As Short
    Public sinstr As Short
    Public comand As Short
    Public sumdescription As String
    ''' <summary>
    ''' MyMsgBoxStyle defaults to 0, which is MsgBoxStyle.OkOnly; MyMsgBoxResponse defaults to 0,
    ''' which matches no named MsgBoxResult (Ok is 1), so checking it before a box is shown finds
    ''' none of them.
    ''' </summary>
    Public MyMsgBoxPrompt As String
    Public MyMsgBoxStyle As MsgBoxStyle
    Public MyMsgBoxTitle As String
    Public MyMsgBoxResponse As MsgBoxResult
    Public intKBCcount As Short
    Public intKPMcount As Short
    Public NumCrops As Short
    Public tyrs As Short
    'Cropdist Stuff
    Public crpfile As String
    Public cubegyr As Short
    Public cuendyr As Short
    Public ccufile As String
    Public cdsfile As String
    Public cdsminyr As Short
    Public cdsmaxyr As Short
    Public rcufile As String
    Public strFile As String
    Public clifile As String
    Public kbcfile As String
    Public cchfile As String
    Public ddrfile As String
    Public drafile As String
    Public logfile As String
    Public admfile As String
    Public addfile As String
    Public rcrfile As String
    Public kpmfile As String
    Public kmhfile As String
    Public gisfile As String
    ''' <summary>
    ''' The layer flags start at 0 and showgisflag starts False.
    ''' </summary>
    Public gisflag As Short
    Public showgisflag As Boolean
    Public stategis As String
    Public stateflag As Short
    Public divgis As String
    Public divflag As Short
    Public hydrogis As String
    Public hydroflag As Short
    Public strucgis As String
    Public strucflag As Short
    Public climgis As String
    Public climflag As Short
    '*** DDH ***
    Public ddhfile As String
    Public ddhminyr As Short
    Public ddhmaxyr As Short
    ''' <summary>
    ''' Each calyr flag defaults to False; the fd group below has a file and year bounds but no
    ''' calyr flag.
    ''' </summary>
    Public ddhcalyr As Boolean
    '*** PVH ***
    Public pvhfile As String
    Public pvhminyr As Short
    Public pvhmaxyr As Short
    Public pvhcalyr As Boolean
    '*** IPY ***
    Public ipyfile As String
    Public ipyminyr As Short
    Public ipymaxyr As Short
    Public ipycalyr As Boolean
    '*** TMP ***
    Public tmpfile As String
    Public tmpminyr As Short
    Public tmpmaxyr As Short
    Public tmpcalyr As Boolean
    '*** PPT ***
    Public pptfile As String
    Public pptminyr As Short
    Public pptmaxyr As Short
    Public pptcalyr As Boolean
    '*** FD ***
    Public fdfile As String
    Public fdminyr As Short
    Public fdmaxyr As Short
    '*** DDD ***
    Public dddfile As String
    Public dddminyr As Short
    Public dddmaxyr As Short
    Public dddcalyr As Boolean
    '*** TMX ***
    Public tmxfile As String
    Public tmxminyr As Short
    Public tmxmaxyr As Short
    Public tmxcalyr As Boolean
    '*** TMN ***
    Public tmnfile As String
    Public tmnminyr As Short
    Public tmnmaxyr As Short
    Public tmncalyr As Boolean
    '*** PDY ***
    Public pdyfile As String
    Public pdyminyr As Short
    Public pdymaxyr As Short
    Public pdycalyr As Boolean
    '*** WND ***
    Public wndfile As String
    Public wndminyr As Short
    Public wndmaxyr As Short
    Public wndcalyr As Boolean
    '*** VAP ***
    Public vapfile As String
    Public vapminyr As Short
    Public vapmaxyr As Short
    Public vapcalyr As Boolean
    '*** SOL ***
    Public solfile As String
    Public solminyr As Short
    Public solmaxyr As Short
    Public solcalyr As Boolean
    Public tfile As String
    Public tfile1 As String
    Public culosyr As Short
    Public incid As Single
    Public incidp As Single
    Public icul As Short
    Public scntitle As String
    Public scntitlen As String
    Public CheckFN As String
    Public flgFN As Short
    Public FileToSave As String
    Public ExistingFile As String
    Public NewFileName As String
    Public flgReplace As String

    ''' <summary>
    ''' Constants are compiled into every use site; each data kind has a short token and a long
    ''' token paired by name.
    ''' </summary>
    Public Const token_file_ccu_short As String = "ccu"
    Public Const token_file_ccu_long As String = "CUControl"
    Public Const token_file_str_short As String = "str"
    Public Const token_file_str_long As String = "Structure"
    Public Const token_file_cli_short As String = "cli"
    Public Const token_file_cli_long As String = "ClimateStation"
    Public Const token_file_kbc_short As String = "kbc"
    Public Const token_file_kbc_long As String = "Blaney-Criddle_CropCoefficient"
    Public Const token_file_cds_short As String = "cds"
    Public Const token_file_cds_long As String = "CropDistribution_Yearly"
    Public Const token_file_tmp_short As String = "tmp"
    Public Const token_file_tmp_long As String = "MeanTemperature_Monthly"
    Public Const token_file_ppt_short As String = "ppt"
    Public Const token_file_ppt_long As String = "Precipitation_Monthly"
    Public Const token_file_fd_short As String = "fd"
    Public Const token_file_fd_long As String = "FrostDate_Yearly"
    Public Const token_file_cch_short As String = "cch"
    Public Const token_file_cch_long As String = "CropCharacteristic"
    Public Const token_file_ddh_short As String = "ddh"
    Public Const token_file_ddh_long As String = "Diversion_Historic_Monthly"
    Public Const token_file_pvh_short As String = "pvh"
    Public Const token_file_pvh_long As String = "Well_Historic_Monthly"
    Public Const token_file_ipy_short As String = "ipy"
    Public Const token_file_ipy_long As String = "IrrigationParameter_Yearly"
    Public Const token_file_ddr_short As String = "ddr"
    Public Const token_file_ddr_long As String = "Diversion_Right"
    Public Const token_file_adm_short As String = "adm"
    Public Const token_file_adm_long As String = "AdministrationDate_Monthly"
    ''' <summary>
    ''' The short token for this daily diversion group is "ddy", not "ddd", so matching by the group
    ''' name rather than by this constant gives a different result.
    ''' </summary>
    Public Const token_file_ddd_short As String = "ddy"
    Public Const token_file_ddd_long As String = "Diversion_Historic_Daily"
    Public Const token_file_add_short As String = "add"
    Public Const token_file_add_long As String = "AdministrationDate_Daily"
    Public Const token_file_kpm_short As String = "kpm"
    Public Const token_file_kpm_long As String = "Penman_CropCoefficient"
    Public Const token_file_kmh_short As String = "kmh"
    Public Const token_file_kmh_long As String = "ModifiedHargreaves_CropCoefficient"
    Public Const token_file_dra_short As String = "dra"
    Public Const token_file_dra_long As String = "Drain_Historic_Monthly"
    Public Const token_file_tmx_short As String = "tmx"
    Public Const token_file_tmx_long As String = "MaxTemperature_Daily"
    Public Const token_file_tmn_short As String = "tmn"
    Public Const token_file_tmn_long As String = "MinTemperature_Daily"
    Public Const token_file_pdy_short As String = "pdy"
    Public Const token_file_pdy_long As String = "Precipitation_Daily"
    Public Const token_file_sol_short As String = "sol"
    Public Const token_file_sol_long As String = "SolarRadiation_Daily"
    Public Const token_file_vap_short As String = "vap"
    Public Const token_file_vap_long As String = "VaporPressure_Daily"
    Public Const token_file_wnd_short As String = "wnd"
    Public Const token_file_wnd_long As String = "Wind_Daily"
    Public Const token_file_gis_short As String = "gis"
    Public Const token_file_gis_long As String = "GeographicInformation"
    ''' <summary>
    ''' Layers have several numbered token variants under one name prefix, so code recognizing a
    ''' layer must test each variant.
    ''' </summary>
    Public Const token_file_gis_state_1 As String = "gis_state"
    Public Const token_file_gis_state_2 As String = "stateboundary"
    Public Const token_file_gis_state_3 As String = "stategis"
    Public Const token_file_gis_div_1 As String = "gis_div"
    Public Const token_file_gis_div_2 As String = "basin"
    Public Const token_file_gis_div_3 As String = "divgis"
    Public Const token_file_gis_div_4 As String = "divisionboundary"
    Public Const token_file_gis_div_5 As String = "gis_basins"
    Public Const token_file_gis_hydro_1 As String = "gis_hydro"
    Public Const token_file_gis_hydro_2 As String = "hydrogis"
    Public Const token_file_gis_hydro_3 As String = "rivers"
    Public Const token_file_gis_hydro_4 As String = "gis_rivers"
    Public Const token_file_gis_str_1 As String = "gis_str"
    Public Const token_file_gis_str_2 As String = "strucgis"
    Public Const token_file_gis_str_3 As String = "diversion"
    Public Const token_file_gis_str_4 As String = "gis_structures"
    Public Const token_file_gis_clim_1 As String = "gis_clim"
    Public Const token_file_gis_clim_2 As String = "climgis"
    Public Const token_file_gis_clim_3 As String = "gis_climate_stations"
    Public Const token_file_gis_clim_4 As String = "climatestation"
    Public Const token_file_gis_rcr_1 As String = "Replacement_Crop_Requirement"
    ''' <summary>
    ''' Crop coefficient tokens pair a short code with a longer description.
    ''' </summary>
    Public Const token_crop_tr21_short As String = "TR21"
    Public Const token_crop_tr21_long As String = "SCS TR21"
    Public Const token_crop_ccup_short As String = "CCUP"
    Public Const token_crop_ccup_long As String = "Upper S Platte Calib Coef"
    Public Const token_crop_cclp_short As String = "CCLP"
    Public Const token_crop_cclp_long As String = "Lower S Platte Calib Coef"
    Public Const token_crop_ccrg_short As String = "CCRG"
    Public Const token_crop_ccrg_long As String = "Rio Grande Calib Coef"
    Public Const token_crop_dwha_short As String = "DWHA"
    Public Const token_crop_dwha_long As String = "Denver Water High Alt Calib Coef"
    Public Const token_crop_ugha_short As String = "UGHA"
    Public Const token_crop_ugha_long As String = "Upper Gunnison High Alt Calib Coef"
    Public Const token_crop_pochop_short As String = "POCHOP"
    Public Const token_crop_pochop_long As String = "Pochop Bluegrass Coef"
    ''' <summary>
    ''' HA has the same long text as UGHA, and CCHA the same as DWHA, so a lookup from long text
    ''' back to a short code cannot tell either pair apart.
    ''' </summary>
    Public Const token_crop_ha_short As String = "HA"
    Public Const token_crop_ha_long As String = "Upper Gunnison High Alt Calib Coef"
    Public Const token_crop_ccha_short As String = "CCHA"
    Public Const token_crop_ccha_long As String = "Denver Water High Alt Calib Coef"
    Public Const token_crop_ascepm_short As String = "ASCEPM"
    Public Const token_crop_ascepm_long As String = "ASCE Std Penman-Monteith"

    Public hbws_username As String = "StateCuAppl"
    Public hbws_password As String = "<password>"

    Public Sub ClearWtdClimID(ByRef I As Short)
        Dim c As Short
        For c = 1 To 5
            WtdClimID(I, c) = ""
        Next c
    End Sub

    ''' <summary>
    ''' Three 32-bit Integers, 12 bytes of fields; as a Structure it is a value type, so assigning a
    ''' variable of this type copies all three fields.
    ''' </summary>
    Public Structure BinaryFileRecordType1
        Public MyVal1 As Integer
        Public MyVal2 As Integer
        Public MyVal3 As Integer
    End Structure
End Module
