' Writes the basin-level parameter text file basins.bsn from the first row of a parameter table.
' Depending on that row and on project state, it then writes an atmospheric deposition file and
' the per-subbasin files. PrintBsnFile first queries the project connection cnSwatInput for the
' optional cio table, which only supplies the deposition file name, and for the subbasin list,
' whose largest number sets how many deposition lines are written. Both text files use VB file
' number 1, so each must be closed before the next is opened, and the outer handler closes it on
' failure. When CheckSDRPrint returns true, it loads the sub, ops and sep tables and hands them to
' PrintSubFile, stopping with a message if ops or sep cannot be read or sep lacks the ISEP_OPT
' column.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data
Imports System.Data.OleDb
Imports System.Math

Partial Module mPrintInputFiles2005
    
  ''' <summary>
  ''' Only row 0 of pTab is read. The first block of fields is read by column position, so pTab must
  ''' keep the exact column order that the indexes 1 to 94 assume. Later fields are read by column
  ''' name.
  ''' </summary>
  Public Sub PrintBsnFile(ByVal pTab As DataTable)
    ' Runs before any output path is built from m_wsnTextInOut.
    SetTxtInOutPath()
    Dim da As OleDbDataAdapter
    Dim CioExists As Boolean
    Dim SdrPrint As Boolean = False
    ' Read once up front, this flag decides at the end whether the sub, ops and sep tables are
    ' loaded and the subbasin files are written through PrintSubFile.
    SdrPrint = CheckSDRPrint()
    'fix for condition where ".atm" file prints but ".sdr" does not

    Dim cmd As OleDbCommand
    Dim DepTab As DataTable = Nothing
    Dim SubTab As DataTable
    Dim DepRow As DataRow
    Dim MaxSub As Integer
    ' The cio table is optional. Its only use here is the DEPFILE column of its first row, which
    ' names the deposition file. Without the table, CioExists stays False and the fixed name
    ' ATMO.ATM is used instead.
    If AccessTableExists2(cnSwatInput, "cio") Then
      cmd = New OleDbCommand("SELECT * FROM cio;", cnSwatInput)
      cmd.CommandTimeout = 30
      da = New OleDbDataAdapter(cmd)
      DepTab = New DataTable
      da.Fill(DepTab)
      CioExists = True
    Else
      CioExists = False
    End If
    ' Sorting by SUBBASIN puts the largest subbasin number in the last row, which the next
    ' statement relies on.
    cmd = New OleDbCommand("SELECT SUBBASIN FROM sub ORDER BY SUBBASIN;", cnSwatInput)
    cmd.CommandTimeout = 30
    da = New OleDbDataAdapter(cmd)
    SubTab = New DataTable
    da.Fill(SubTab)
    ' MaxSub was passed as a parameter from PrintInputFile. Each time
    'the SWAT2005 PI was clicked it creates a different file!!!!
    MaxSub = SubTab.Rows.Item(SubTab.Rows.Count - 1)("SUBBASIN")

    ' Only this single row is written out; any further rows in pTab are ignored.
    DepRow = pTab.Rows(0)
    Try
      If DepRow Is Nothing Then
        MsgBox("Error in writing BSN file")
        Exit Sub
      End If
      Dim TextInOutFile As String
      ' The basin file name is fixed, so each run overwrites the previous basins.bsn in the text
      ' I/O folder; OpenMode.Output truncates an existing file.
      TextInOutFile = m_wsnTextInOut & "\basins.bsn"
      FileOpen(1, TextInOutFile, OpenMode.Output)
      Dim St As String

      ' The header carries Date.Today.ToString, so the date text follows the current culture
      ' settings of the machine.
      St = "Basin data" & Space(10) & " .bsn file " & Date.Today.ToString & " ArcSWAT 2012.10_8.26"
      PrintLine(1, St)
      St = "Modeling Options: Land Area"
      PrintLine(1, St)
      St = "Water Balance:"
      PrintLine(1, St)
      ' Each parameter line is the formatted value, a '|' and a label. The order of these
      ' PrintLine calls sets the line order of the file, so inserting, removing or moving a line
      ' shifts every line after it. Most real values pass 3, 4, 8 to MakeString, while code fields
      ' pass 0, 4, 4.
      St = MakeString(DepRow(1), 3, 4, 8) + "| SFTMP : Snowfall temperature [ºC]" '3.3 SFTMP, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(2), 3, 4, 8) + "| SMTMP : Snow melt base temperature [ºC]" '3.3 SMTMP, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(3), 3, 4, 8) + "| SMFMX : Melt factor for snow on June 21 [mm H2O/ºC-day]" '3.3 SMFMX, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(4), 3, 4, 8) + "| SMFMN : Melt factor for snow on December 21 [mm H2O/ºC-day]" '3.3 SMFMN, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(5), 3, 4, 8) + "| TIMP : Snow pack temperature lag factor" '3.3 TIMP, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(6), 3, 4, 8) + "| SNOCOVMX : Minimum snow water content that corresponds to 100% snow cover [mm]" '3.3 SNOCOVMX, %16.3f
      PrintLine(1, St)
      St = MakeString(DepRow(7), 3, 4, 8) + "| SNO50COV : Fraction of snow volume represented by SNOCOVMX that corresponds to 50% snow cover"
      PrintLine(1, St)
      ' IPET is a code field, hence the 0, 4, 4 arguments used for integer flags in this file.
      St = MakeString(DepRow(8), 0, 4, 4) + "| IPET: PET method: 0=priest-t, 1=pen-m, 2=har, 3=read into model" '3.0 IPET%16.0f
      PrintLine(1, St)
      ' Column 75 is a file name rather than a number, so it goes through StringLeft with width 16
      ' and a literal four-space gap before the '|', instead of MakeString. Ordinal 75 sits out of
      ' sequence here, as does 74 for ISED_DET further down.
      St = StringLeft(DepRow(75), 16) + "    | PETFILE: name of potential ET input file"
      PrintLine(1, St)
      St = MakeString(DepRow(9), 3, 4, 8) + "| ESCO: soil evaporation compensation factor"
      PrintLine(1, St)
      St = MakeString(DepRow(10), 3, 4, 8) + "| EPCO: plant water uptake compensation factor"
      PrintLine(1, St)
      St = MakeString(DepRow(11), 3, 4, 8) + "| EVLAI : Leaf area index at which no evaporation occurs from water surface [m2/m2]"
      PrintLine(1, St)
      St = MakeString(DepRow(12), 3, 4, 8) + "| FFCB : Initial soil water storage expressed as a fraction of field capacity water content"
      PrintLine(1, St)

      St = "Surface Runoff:"
      PrintLine(1, St)
      St = MakeString(DepRow(13), 0, 4, 4) + "| IEVENT: rainfall/runoff code: 0=daily rainfall/CN"
      PrintLine(1, St)
      St = MakeString(DepRow(14), 0, 4, 4) + "| ICRK: crack flow code: 1=model crack flow in soil"
      PrintLine(1, St)
      St = MakeString(DepRow(15), 3, 4, 8) + "| SURLAG : Surface runoff lag time [days]"
      PrintLine(1, St)
      St = MakeString(DepRow(16), 3, 4, 8) + "| ADJ_PKR : Peak rate adjustment factor for sediment routing in the subbasin (tributary channels)"
      PrintLine(1, St)
      St = MakeString(DepRow(17), 3, 4, 8) + "| PRF_BSN : Peak rate adjustment factor for sediment routing in the main channel"
      PrintLine(1, St)
      ' SPCON passes 4 as the second MakeString argument, unlike the 3 used by its neighbours; CMN
      ' uses 5 and CN_FROZ uses 6 in the same position.
      St = MakeString(DepRow(18), 4, 4, 8) + "| SPCON : Linear parameter for calculating the maximum amount of sediment that can be reentrained during channel sediment routing"
      PrintLine(1, St)
      St = MakeString(DepRow(19), 3, 4, 8) + "| SPEXP : Exponent parameter for calculating sediment reentrained in channel sediment routing"
      PrintLine(1, St)

      St = "Nutrient Cycling:"
      PrintLine(1, St)
      St = MakeString(DepRow(20), 3, 4, 8) + "| RCN : Concentration of nitrogen in rainfall [mg N/l]"
      PrintLine(1, St)
      St = MakeString(DepRow(21), 5, 4, 8) + "| CMN : Rate factor for humus mineralization of active organic nitrogen"
      PrintLine(1, St)
      St = MakeString(DepRow(22), 3, 4, 8) + "| N_UPDIS : Nitrogen uptake distribution parameter"
      PrintLine(1, St)
      St = MakeString(DepRow(23), 3, 4, 8) + "| P_UPDIS : Phosphorus uptake distribution parameter"
      PrintLine(1, St)
      St = MakeString(DepRow(24), 3, 4, 8) + "| NPERCO : Nitrogen percolation coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(25), 3, 4, 8) + "| PPERCO : Phosphorus percolation coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(26), 3, 4, 8) + "| PHOSKD : Phosphorus soil partitioning coefficient"
      PrintLine(1, St)

      St = MakeString(DepRow(27), 3, 4, 8) + "| PSP : Phosphorus sorption coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(28), 3, 4, 8) + "| RSDCO : Residue decomposition coefficient"
      PrintLine(1, St)
      ' Section header lines such as this one are plain literals with no value, yet still occupy a
      ' line, so they count in the line order too.
      St = "Pesticide Cycling:"
      PrintLine(1, St)
      St = MakeString(DepRow(29), 3, 4, 8) + "| PERCOP : Pesticide percolation coefficient"
      PrintLine(1, St)

      St = "Algae/CBOD/Dissolved Oxygen:"
      PrintLine(1, St)
      St = MakeString(DepRow(30), 0, 4, 4) + "| ISUBWQ: subbasin water quality parameter"
      PrintLine(1, St)
      St = "Bacteria:"
      PrintLine(1, St)
      St = MakeString(DepRow(31), 3, 4, 8) + "| WDPQ : Die-off factor for persistent bacteria in soil solution. [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(32), 3, 4, 8) + "| WGPQ : Growth factor for persistent bacteria in soil solution [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(33), 3, 4, 8) + "| WDLPQ : Die-off factor for less persistent bacteria in soil solution [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(34), 3, 4, 8) + "| WGLPQ : Growth factor for less persistent bacteria in soil solution. [1/day] "
      PrintLine(1, St)
      St = MakeString(DepRow(35), 3, 4, 8) + "| WDPS : Die-off factor for persistent bacteria adsorbed to soil particles. [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(36), 3, 4, 8) + "| WGPS : Growth factor for persistent bacteria adsorbed to soil particles. [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(37), 3, 4, 8) + "| WDLPS : Die-off factor for less persistent bacteria adsorbed to soil particles. [1/day] "
      PrintLine(1, St)
      St = MakeString(DepRow(38), 3, 4, 8) + "| WGLPS : Growth factor for less persistent bacteria adsorbed to soil particles. [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(39), 3, 4, 8) + "| BACTKDQ : Bacteria partition coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(40), 3, 4, 8) + "| THBACT : Temperature adjustment factor for bacteria die-off/growth"
      PrintLine(1, St)
      St = MakeString(DepRow(41), 3, 4, 8) + "| WOF_P: wash-off fraction for persistent bacteria on foliage"
      PrintLine(1, St)
      St = MakeString(DepRow(42), 3, 4, 8) + "| WOF_LP: wash-off fraction for less persistent bacteria on foliage"
      PrintLine(1, St)
      St = MakeString(DepRow(43), 3, 4, 8) + "| WDPF: persistent bacteria die-off factor on foliage"
      PrintLine(1, St)
      St = MakeString(DepRow(44), 3, 4, 8) + "| WGPF: persistent bacteria growth factor on foliage "
      PrintLine(1, St)
      St = MakeString(DepRow(45), 3, 4, 8) + "| WDLPF: less persistent bacteria die-off factor on foliage"
      PrintLine(1, St)
      St = MakeString(DepRow(46), 3, 4, 8) + "| WGLPF: less persistent bacteria growth factor on foliage"
      PrintLine(1, St)
      ' ISED_DET is read from ordinal 74 and placed after the bacteria block, so its row position
      ' and column position don't follow each other.
      St = MakeString(DepRow(74), 0, 4, 4) + "| ISED_DET: " '3.0 ISED_DET, %16.0f
      PrintLine(1, St)

      St = "Modeling Options: Reaches"
      PrintLine(1, St)
      St = MakeString(DepRow(47), 0, 4, 4) + "| IRTE: water routing method 0=variable travel-time 1=Muskingum"
      PrintLine(1, St)
      St = MakeString(DepRow(48), 3, 4, 8) + "| MSK_CO1 : Calibration coefficient used to control impact of the storage time constant (Km) for normal flow "
      PrintLine(1, St)
      St = MakeString(DepRow(49), 3, 4, 8) + "| MSK_CO2 : Calibration coefficient used to control impact of the storage time constant (Km) for low flow "
      PrintLine(1, St)
      St = MakeString(DepRow(50), 3, 4, 8) + "| MSK_X : Weighting factor controlling relative importance of inflow rate and outflow rate in determining water storage in reach segment"
      PrintLine(1, St)
      St = MakeString(DepRow(51), 0, 4, 4) + "| IDEG: channel degradation code "
      PrintLine(1, St)
      St = MakeString(DepRow(52), 0, 4, 4) + "| IWQ: in-stream water quality: 1=model in-stream water quality "
      PrintLine(1, St)
      ' The watershed water quality file name is a fixed literal, not read from the row, so
      ' basins.wwq is always named here whatever the table holds.
      St = "   basins.wwq       | WWQFILE: name of watershed water quality file"
      PrintLine(1, St)
      St = MakeString(DepRow(53), 3, 4, 8) + "| TRNSRCH: reach transmission loss partitioning to deep aquifer"
      PrintLine(1, St)
      St = MakeString(DepRow(54), 3, 4, 8) + "| EVRCH : Reach evaporation adjustment factor"
      PrintLine(1, St)
      St = MakeString(DepRow(55), 0, 4, 4) + "| IRTPEST : Number of pesticide to be routed through the watershed channel network"
      PrintLine(1, St)
      ' The stored ICN value 1 is written as 2, and any other value passes through unchanged. For
      ' example, a row holding 1 yields the same line as a row holding 2, while 0 stays 0.
      If DepRow(56) = 1 Then
        St = MakeString(2, 0, 4, 4) + "| ICN  : Daily curve number calculation method"
      Else
        St = MakeString(DepRow(56), 0, 4, 4) + "| ICN  : Daily curve number calculation method"
      End If
      PrintLine(1, St)
      St = MakeString(DepRow(57), 3, 4, 8) + "| CNCOEF : Plant ET curve number coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(58), 3, 4, 8) + "| CDN : Denitrification exponential rate coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(59), 3, 4, 8) + "| SDNCO : Denitrification threshold water content"
      PrintLine(1, St)
      St = MakeString(DepRow(60), 3, 4, 8) + "| BACT_SWF : Fraction of manure applied to land areas that has active colony forming units"
      PrintLine(1, St)
      St = MakeString(DepRow(61), 3, 4, 8) + "| BACTMX : Bacteria percolation coefficient [10 m3/Mg]."
      PrintLine(1, St)
      St = MakeString(DepRow(62), 3, 4, 8) + "| BACTMINLP : Minimum daily bacteria loss for less persistent bacteria [# cfu/m2]"
      PrintLine(1, St)
      St = MakeString(DepRow(63), 3, 4, 8) + "| BACTMINP : Minimum daily bacteria loss for persistent bacteria [# cfu/m2]"
      PrintLine(1, St)

      St = MakeString(DepRow(64), 3, 4, 8) + "| WDLPRCH: Die-off factor for less persistent bacteria in streams (moving water) at 20 C [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(65), 3, 4, 8) + "| WDPRCH : Die-off factor for persistent bacteria in streams (moving water) at 20 C [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(66), 3, 4, 8) + "| WDLPRES : Die-off factor for less persistent bacteria in water bodies (still water) at 20 C [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(67), 3, 4, 8) + "| WDPRES : Die-off factor for persistent bacteria in water bodies (still water) at 20 C [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(68), 3, 4, 8) + "| TB_ADJ : New variable in testing ...Adjustment factor for subdaily unit hydrograph basetime"
      PrintLine(1, St)
      St = MakeString(DepRow(69), 3, 4, 8) + "| DEPIMP_BSN : Depth to impervious layer for modeling perched water tables [mm]"
      PrintLine(1, St)
      St = MakeString(DepRow(70), 3, 4, 8) + "| DDRAIN_BSN : Depth to the sub-surface drain [mm]"
      PrintLine(1, St)
      St = MakeString(DepRow(71), 3, 4, 8) + "| TDRAIN_BSN : Time to drain soil to field capacity [hours]"
      PrintLine(1, St)
      St = MakeString(DepRow(72), 3, 4, 8) + "| GDRAIN_BSN : Drain tile lag time [hours]"
      PrintLine(1, St)
      St = MakeString(DepRow(73), 6, 4, 8) + "| CN_FROZ : Parameter for frozen soil adjustment on infiltration/runoff"
      PrintLine(1, St)
      St = MakeString(DepRow(76), 3, 4, 8) + "| DORM_HR : Time threshold used to define dormancy [hours]"
      PrintLine(1, St)
      St = MakeString(DepRow(77), 3, 4, 8) + "| SMXCO : Adjustment factor for maximum curve number S factor"
      PrintLine(1, St)

      St = MakeString(DepRow(78), 3, 4, 8) + "| FIXCO : Nitrogen fixation coefficient"
      PrintLine(1, St)
      St = MakeString(DepRow(79), 3, 4, 8) + "| NFIXMX : Maximum daily-n fixation [kg/ha]"
      PrintLine(1, St)
      St = MakeString(DepRow(80), 3, 4, 8) + "| ANION_EXCL_BSN : Fraction of porosity from which anions are excluded"
      PrintLine(1, St)
      St = MakeString(DepRow(81), 3, 4, 8) + "| CH_ONCO_BSN : Channel organic nitrogen concentration in basin [ppm]"
      PrintLine(1, St)
      St = MakeString(DepRow(82), 3, 4, 8) + "| CH_OPCO_BSN : Channel organic phosphorus concentration in basin [ppm]"
      PrintLine(1, St)
      St = MakeString(DepRow(83), 3, 4, 8) + "| HLIFE_NGW_BSN : Half-life of nitrogen in groundwater [days]"
      PrintLine(1, St)
      St = MakeString(DepRow(84), 3, 4, 8) + "| RCN_SUB_BSN : Concentration of nitrate in precipitation [ppm]"
      PrintLine(1, St)
      St = MakeString(DepRow(85), 3, 4, 8) + "| BC1_BSN : Rate constant for biological oxidation of NH3 [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(86), 3, 4, 8) + "| BC2_BSN : Rate constant for biological oxidation NO2 to NO3 [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(87), 3, 4, 8) + "| BC3_BSN : Rate constant for hydrolosis of organic nitrogen to ammonia [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(88), 3, 4, 8) + "| BC4_BSN : Rate constant for decay of organic phosphorus to dissolved phosphorus [1/day]"
      PrintLine(1, St)
      St = MakeString(DepRow(89), 3, 4, 8) + "| DECR_MIN: Minimum daily residue decay"
      PrintLine(1, St)
      St = MakeString(DepRow(90), 3, 4, 8) + "| ICFAC : C-factor calculation method"
      PrintLine(1, St)
      St = MakeString(DepRow(91), 3, 4, 8) + "| RSD_COVCO : Residue cover factor for computing fraction of cover"
      PrintLine(1, St)

      St = MakeString(DepRow(92), 3, 4, 8) + "| VCRIT : Critical velocity"
      PrintLine(1, St)
      ' CSWAT is a code field but passes 0, 4, 8, keeping the wider final argument of the
      ' real-valued lines instead of the 0, 4, 4 used by the other flags.
      St = MakeString(DepRow(93), 0, 4, 8) + "| CSWAT : Code for new carbon routines"
      PrintLine(1, St)

      St = MakeString(DepRow(94), 3, 4, 8) + "| RES_STLR_CO : Reservoir sediment settling coefficient"
      PrintLine(1, St)

      ' From here on, fields are read by column name, so these lines don't depend on the column
      ' order of pTab. VB Format pads to the pattern, so 0.5 with "#####0.000" gives "0.500".
      ' StringRight with 16 is then applied before the four-space gap and the '|'.
      St = StringRight(Format(DepRow.Item("BFLO_DIST"), "#####0.000"), 16) + "    | BFLO_DIST 0-1 (1:profile of baseflow in a day follows rainfall pattern, 0:baseflow evenly distributed to each time step during a day "
      PrintLine(1, St)

      ' Integer flags use "#####0", so 2 formats as "2" with no decimal part.
      St = StringRight(Format(DepRow.Item("IUH"), "#####0"), 16) + "    | IUH : Unit hydrograph method: 1=triangular UH, 2=gamma function UH"
      PrintLine(1, St)

      St = StringRight(Format(DepRow.Item("UHALPHA"), "#####0.000"), 16) + "    | UHALPHA : alpha coefficient for gamma function unit hydrograph. Required if iuh=2 is selected"
      PrintLine(1, St)
      PrintLine(1, "Land Use types in urban.dat that do not make runoff to urban BMPs:")
      ' LU_NODRAIN is written as its own line with no label or '|', directly under the descriptive
      ' line above it.
      PrintLine(1, DepRow.Item("LU_NODRAIN"))
      PrintLine(1, "Subdaily Erosion:")

      St = StringRight(Format(DepRow.Item("EROS_SPL"), "#####0.000"), 16) + "    | EROS_SPL: The splash erosion coefficient ranges 0.9 - 3.1"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("RILL_MULT"), "#####0.000"), 16) + "    | RILL_MULT: Multiplier to USLE_K for soil susceptible to rill erosion, ranges 0.5 - 2.0"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("EROS_EXPO"), "#####0.000"), 16) + "    | EROS_EXPO: an exponent in the overland flow erosion equation, ranges 1.5 - 3.0"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SUBD_CHSED"), "#####0.000"), 16) + "    | SUBD_CHSED: 1=Brownlie(1981) model, 2=Yang(1973,1984) model"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("C_FACTOR"), "#####0.000"), 16) + "    | C_FACTOR: Scaling parameter for Cover and management factor in ANSWERS erosion model"
      PrintLine(1, St)
      ' CH_D50 keeps one decimal only: 12 formats as "12.0".
      St = StringRight(Format(DepRow.Item("CH_D50"), "#####0.0"), 16) + "    | CH_D50 : median particle diameter of channel bed [mm]"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SIG_G"), "#####0.000"), 16) + "    | SIG_G : geometric standard deviation of particle sizes"
      PrintLine(1, St)

      St = StringRight(Format(DepRow.Item("RE_BSN"), "#####0.00"), 16) + "    | RE_BSN: Effective radius of drains"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SDRAIN_BSN"), "#####0.00"), 16) + "    | SDRAIN_BSN: Distance between two drain or tile tubes"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("DRAIN_CO_BSN"), "#####0.00"), 16) + "    | DRAIN_CO_BSN: Drainage coefficient"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("PC_BSN"), "#####0.000"), 16) + "    | PC_BSN: Pump capacity"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("LATKSATF_BSN"), "#####0.00"), 16) + "    | LATKSATF_BSN: Multiplication factor to determine lateral ksat from SWAT ksat input value for HRU"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("ITDRN"), "#####0"), 16) + "    | ITDRN: Tile drainage equations flag"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("IWTDN"), "#####0"), 16) + "    | IWTDN: Water table depth algorithms flag"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SOL_P_MODEL"), "#####0"), 16) + "    | SOL_P_MODEL: if = 1, use new soil P model"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("IABSTR"), "#####0.00"), 16) + "    | IABSTR: Initial abstraction on impervious cover (mm)"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("IATMODEP"), "#####0"), 16) + "    | IATMODEP: 0 = average annual inputs 1 = monthly inputs"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("R2ADJ_BSN"), "#####0"), 16) + "    | R2ADJ_BSN: basinwide retention parm adjustment factor"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SSTMAXD_BSN"), "#####0"), 16) + "    | SSTMAXD_BSN: basinwide retention parm adjustment factor"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("ISMAX"), "#####0"), 16) + "    | ISMAX: max depressional storage code"
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("IROUTUNIT"), "#####0"), 16) + "    | IROUTUNIT:"
      PrintLine(1, St)
      ' The CO2 coefficients use a pattern with four leading placeholders instead of six. The
      ' placeholders before the 0 add no padding, so small values format the same either way.
      St = StringRight(Format(DepRow.Item("CO2_X2"), "###0.000"), 16) + "    | CO2_X2: Quadratic coefficient for incrementinig  future CO2 concentrations using a quadratic equation."
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("CO2_X"), "###0.000"), 16) + "    | CO2_X: Linear coefficient for incrementinig  future CO2 concentrations using a quadratic equation."
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SFSEDMEAN"), "#####0"), 16) + "    | SFSEDMEAN: Mean sediment concentration coming out of sand filter."
      PrintLine(1, St)
      St = StringRight(Format(DepRow.Item("SFSEDSTDEV"), "#####0"), 16) + "    | SFSEDSTDEV: Standard deviation of sediment concentration coming out of sand filter."
      PrintLine(1, St)
      ' File number 1 must be closed here, because the deposition file below reopens the same
      ' number.
      FileClose(1)

      ' The deposition file is written only when IATMODEP is 0. For any other value this block is
      ' skipped, and the basins.bsn line for IATMODEP is the only trace of the setting.
      If DepRow.Item("IATMODEP") = 0 Then
        '************NEW ATMO.ATM***********
        If CioExists Then
          ' If cio exists but has no rows, Rows(0) throws, and the outer Catch reports the message
          ' and closes file 1.
          TextInOutFile = m_wsnTextInOut & "\" & DepTab.Rows(0).Item("DEPFILE")
        Else
          TextInOutFile = m_wsnTextInOut & "\ATMO.ATM"
        End If
        FileOpen(1, TextInOutFile, OpenMode.Output)

        ' After the header come four empty lines, since St is set to "" and printed four times.
        ' The data lines therefore start on the sixth line of the file.
        St = "Watershed atmospheric deposition file" & Space(6) & ".atm file " & Date.Today.ToString & " ArcSWAT 2012.10_8.26"
        PrintLine(1, St)
        St = ""
        PrintLine(1, St)
        PrintLine(1, St)
        PrintLine(1, St)
        PrintLine(1, St)
        Dim iSub As Integer
        ' The loop runs MaxSub times and every line carries the same basin-wide values, because
        ' the row never changes inside it. With MaxSub = 3, three identical lines are written;
        ' with MaxSub = 0 or less, none are.
        For iSub = 1 To MaxSub
          ' Each line is eight spaces and then four fields, each formatted with three decimals and
          ' passed through StringRight with width 10. The fields come in the order RAMMO_SUB,
          ' RCN_SUB, DRYDEP_NH4, DRYDEP_NO3.
          St = Space(8) & StringRight(Format(DepRow.Item("RAMMO_SUB"), "#####0.000"), 10) & StringRight(Format(DepRow.Item("RCN_SUB"), "#####0.000"), 10) & StringRight(Format(DepRow.Item("DRYDEP_NH4"), "#####0.000"), 10) & StringRight(Format(DepRow.Item("DRYDEP_NO3"), "#####0.000"), 10)
          PrintLine(1, St)
        Next iSub

        ' Closed inside the If, so file number 1 is opened and closed only when the deposition
        ' file is actually written.
        FileClose(1)
      End If

      ' Everything in this branch runs after basins.bsn and any deposition file are already on
      ' disk. An early Exit Sub here leaves those files in place and only skips PrintSubFile.
      If SdrPrint Then
        Dim cmdSub As OleDbCommand
        Dim daSub As OleDbDataAdapter
        Dim subTable2, ops, sep As DataTable

        cmdSub = New OleDbCommand("SELECT * FROM sub ORDER BY SUBBASIN;", cnSwatInput)
        cmdSub.CommandTimeout = 30
        ' A single adapter is reused for all three queries, with its SelectCommand swapped before
        ' each Fill.
        daSub = New OleDbDataAdapter()
        daSub.SelectCommand = cmdSub
        subTable2 = New DataTable()
        ' This sub read has no inner Try, so a failure here falls to the outer Catch, unlike the
        ' ops and sep reads below.
        daSub.Fill(subTable2)
        Try
          ' The brackets make Access read IYEAR, MONTH and DAY as column names rather than as SQL
          ' keywords or functions. The sort keys place operations by subbasin, HRU and date, then
          ' operation code.
          cmdSub = New OleDbCommand("SELECT * FROM ops ORDER BY SUBBASIN, HRU, [IYEAR], [MONTH], [DAY], MGT_OP;", cnSwatInput)

          cmdSub.CommandTimeout = 30
          daSub.SelectCommand = cmdSub
          ops = New DataTable
          daSub.Fill(ops)
        Catch ex As Exception
          MsgBox(ex.Message & ": Please write the deafult '.ops' input table to resolve this problem.", MsgBoxStyle.Information, "ArcSWAT")
          MsgBox("No files were rewritten!", MsgBoxStyle.Information, "ArcSWAT")
          ' Leaving here skips PrintSubFile entirely; the outer Catch is not involved because this
          ' exception was already handled.
          Exit Sub
        End Try

        Try
          cmdSub = New OleDbCommand("SELECT * FROM sep ORDER BY SUBBASIN, HRU;", cnSwatInput)
          cmdSub.CommandTimeout = 30
          daSub.SelectCommand = cmdSub
          sep = New DataTable
          daSub.Fill(sep)
          ' A sep table that loads but lacks the ISEP_OPT column is treated as incompatible, and
          ' the method returns without calling PrintSubFile.
          If sep.Columns.Contains("ISEP_OPT") = False Then
            MsgBox("The 'SEP' table in your current SWAT project database is not compatible with ArcSWAT 2012.10_8.26 and the latest version of swat2012.  You must save a copy of your old 'SEP' table, and then re-create the 'SEP' tables from the 'Write Input Tables'/'Write Septic Data' menu item  before proceeding. SWAT2012 willnot run unless the 'SEP' table and inputs are updated.", MsgBoxStyle.Information, "ArcSWAT")
            Exit Sub
          End If
        Catch ex As Exception
          MsgBox(ex.Message & ": Please write the deafult '.sep' input table to resolve this problem.", MsgBoxStyle.Information, "ArcSWAT")
          MsgBox("No files were rewritten!", MsgBoxStyle.Information, "ArcSWAT")
          Exit Sub
        End Try

        ' PrintSubFile receives the full sub table ordered by subbasin, the ordered operations and
        ' the septic table, and is only reached when all three reads succeeded.
        PrintSubFile(subTable2, ops, sep)
      End If
    Catch ex As Exception
      ' Any error in writing the files lands here. File 1 is closed so that a partly written
      ' basins.bsn or deposition file does not stay open for the next use of that file number.
      MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
      FileClose(1)
    End Try
  End Sub

End Module
