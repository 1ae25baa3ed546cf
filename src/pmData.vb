' Defines the shared vocabulary that the rest of the program reads and writes: string keys and
' string defaults for stored settings, result table names, numeric codes as enums and constants,
' and field-only records for instruments, trades, executions and results. The few shared functions
' turn codes into display text, for money management types and price sources, or classify trade
' and parameter types. Defaults are kept as text, and many are defined through the VALUE_
' constants, so editing one VALUE_ constant changes every default that names it. Many records hold
' codes in plain Integer fields rather than enum fields, so the numbers given in the enums are
' what writers and readers must agree on.
Option Strict On
Option Explicit On

Public Class pmData

    Private CompoundWeeklyReturn As Double
    Private CompoundDailyReturn As Double

    ''' <summary>
    ''' Each CFG_ constant is the text under which a setting is stored and looked up. Renaming a
    ''' constant is harmless, but editing its string would leave values that were already saved
    ''' under the old text unreachable.
    ''' </summary>
    Public Const CFG_FIRSTTIMEINSTALLATION As String = "FirstTimeInstallation"
    Public Const CFG_DSP_TBT_SHOWMM As String = "ShowMoneyManagement"
    Public Const CFG_DSP_TBT_CONSTRAINT As String = "ShowConstraint"
    Public Const CFG_DSP_PERIOD_DISPLAY As String = "PeriodsToDisplay"
    Public Const CFG_DSP_PERIOD_PRINT As String = "PeriodsToPrint"
    Public Const CFG_DSP_PERIOD_AUTO_PURGE As String = "AutoPurgePeriod"
    Public Const CFG_INSTALLED_UICULTUIRE As String = "InstalledUICulture"

    Public Const CFG_NEXT_DATE_FOR_SYMBOL_REFRESH As String = "SymbolRefreshDate"

    ''' <summary>
    ''' Purge periods are day counts that follow their names: 7 for a week, 30 for one month, 90 for
    ''' three months, 180 for six and 365 for a year. Months are therefore approximated as 30 days.
    ''' These are Integer, unlike the string defaults, so they can go straight into date arithmetic
    ''' without parsing.
    ''' </summary>
    Public Const AUTO_PURGE_PERIOD_WEEK As Integer = 7
    Public Const AUTO_PURGE_PERIOD_ONEMONTH As Integer = 30
    Public Const AUTO_PURGE_PERIOD_THREEMONTHS As Integer = 90
    Public Const AUTO_PURGE_PERIOD_SIXMONTHS As Integer = 180
    Public Const AUTO_PURGE_PERIOD_YEAR As Integer = 365

    Public Const CFG_STAT_SHARPE_PERIOD As String = "SharpeRatioPeriod"
    ''' <summary>
    ''' The Sharpe period default is a word, not a number, so readers have to compare the text
    ''' rather than parse it.
    ''' </summary>
    Public Const CFG_STAT_SHARPE_PERIOD_DEFAULT_VALUE As String = "Monthly"

    Public Const CFG_STAT_SHARPE_RISKFREEINT As String = "SharpeRiskFreeInterest"
    ''' <summary>
    ''' The risk-free default is the text "2", not a Double. Any reader must parse it, and under
    ''' Option Strict On that conversion has to be written out explicitly.
    ''' </summary>
    Public Const CFG_STAT_SHARPE_RISKFREEINT_DEFAULT_VALUE As String = "2"

    ''' <summary>
    ''' These match the text that Boolean.ToString produces. A flag written with ToString therefore
    ''' reads back with Boolean.Parse, and an equality test against these constants compares exact
    ''' text.
    ''' </summary>
    Public Const VALUE_TRUE As String = "True"
    Public Const VALUE_FALSE As String = "False"

    ''' <summary>
    ''' Shared numeric texts for the defaults below. Because those defaults are declared by
    ''' reference, editing VALUE_ONE here would change ten defaults at once: the three quantity
    ''' types, the futures quantity, futures rounding and futures minimum, the three look-inside-bar
    ''' counts and the limit-order fill type.
    ''' </summary>
    Public Const VALUE_ZERO As String = "0"
    Public Const VALUE_ONE As String = "1"
    Public Const VALUE_TEN As String = "10"
    Public Const VALUE_ONE_HUNDRED As String = "100"
    Public Const VALUE_ONE_THOUSAND As String = "1000"
    Public Const VALUE_TEN_THOUSAND As String = "10000"
    Public Const VALUE_ONE_HUNDRED_THOUSAND As String = "100000"

    Public Const CFG_QTYTYPE_STOCKS As String = "OrderQtyTypeStocks"
    ''' <summary>
    ''' A default of 1 lines up with enumDefaultQtyType.FixedQty = 1 and with the "1=Quantity" notes
    ''' on InstrumentDefaultQuantityRecord. A stored "2" would select FixedAmount instead.
    ''' </summary>
    Public Const CFG_QTYTYPE_STOCKS_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_QTYTYPE_FUTURES As String = "OrderQtyTypeFutures"
    Public Const CFG_QTYTYPE_FUTURES_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_QTYTYPE_CURRENCY As String = "OrderQtyTypeCurrency"
    Public Const CFG_QTYTYPE_CURRENCY_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_QTY_STOCKSHARES As String = "DefaultQtyStocks"
    ''' <summary>
    ''' The default quantities are 100 shares for stocks, 1 contract for futures and 100000 units
    ''' for currency. The minimum-quantity defaults further down use the same three figures, so out
    ''' of the box the starting quantity equals the minimum.
    ''' </summary>
    Public Const CFG_QTY_STOCKSHARES_DEFAULT_VALUE As String = VALUE_ONE_HUNDRED

    Public Const CFG_QTY_FUTURECONTRACTS As String = "DefaultQtyFutures"
    Public Const CFG_QTY_FUTURECONTRACTS_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_QTY_CURRENCYAMOUNT As String = "DefaultQtyCurrency"
    Public Const CFG_QTY_CURRENCYAMOUNT_DEFAULT_VALUE As String = VALUE_ONE_HUNDRED_THOUSAND

    ''' <summary>
    ''' All three per-trade dollar defaults are 10000. The currency key text ends in "Forex" while
    ''' the constant says CURRENCY, so search by the key text when tracing a stored value.
    ''' </summary>
    Public Const CFG_DOLLARS_PER_TRADE_FUTURECONTRACTS As String = "DefaultDollarsPerTradeFutures"
    Public Const CFG_DOLLARS_PER_TRADE_FUTURECONTRACTS_DEFAULT_VALUE As String = VALUE_TEN_THOUSAND

    Public Const CFG_DOLLARS_PER_TRADE_SHARES As String = "DefaultDollarsPerTradeShares"
    Public Const CFG_DOLLARS_PER_TRADE_SHARES_DEFAULT_VALUE As String = VALUE_TEN_THOUSAND

    Public Const CFG_DOLLARS_PER_TRADE_CURRENCY As String = "DefaultDollarsPerTradeForex"
    Public Const CFG_DOLLARS_PER_TRADE_CURRENCY_DEFAULT_VALUE As String = VALUE_TEN_THOUSAND

    Public Const CFG_ROUNDEDQTY_STOCKSHARES As String = "RoundedQtyStocks"
    ''' <summary>
    ''' The rounded-quantity defaults are 100 for stocks, 1 for futures and 10 for currency. The
    ''' three rounding-method keys below have no default constant. RoundingMethod.NoRounding is 0,
    ''' which is also what an unset Integer or enum field holds.
    ''' </summary>
    Public Const CFG_ROUNDEDQTY_STOCKSHARES_DEFAULT_VALUE As String = VALUE_ONE_HUNDRED

    Public Const CFG_ROUNDEDQTY_FUTURECONTRACTS As String = "RoundedQtyFutures"
    Public Const CFG_ROUNDEDQTY_FUTURECONTRACTS_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_ROUNDEDQTY_CURRENCYAMOUNT As String = "RoundedQtyCurrency"
    Public Const CFG_ROUNDEDQTY_CURRENCYAMOUNT_DEFAULT_VALUE As String = VALUE_TEN

    Public Const CFG_MINQTY_STOCKSHARES As String = "MinimumQtyStocks"
    Public Const CFG_MINQTY_STOCKSHARES_DEFAULT_VALUE As String = VALUE_ONE_HUNDRED

    Public Const CFG_MINQTY_FUTURECONTRACTS As String = "MinimumQtyFutures"
    Public Const CFG_MINQTY_FUTURECONTRACTS_DEFAULT_VALUE As String = VALUE_ONE

    Public Const CFG_MINQTY_CURRENCYUNITS As String = "MinimumQtyUnits"
    Public Const CFG_MINQTY_CURRENCYUNITS_DEFAULT_VALUE As String = VALUE_ONE_HUNDRED_THOUSAND

    Public Const CFG_ROUNDINGMETHOD_STOCKSHARES As String = "RoundingMethodStocks"
    Public Const CFG_ROUNDINGMETHOD_FUTURECONTRACTS As String = "RoundingMethodFutures"

    Public Const CFG_ROUNDINGMETHOD_CURRENCYAMOUNT As String = "RoundingMethodCurrency"

    ''' <summary>
    ''' PriceSource and PriceSourceID are separate keys. The numbers of CFG_PRICESOURCE_TYPE are the
    ''' IDs that PriceSourceName turns into display names.
    ''' </summary>
    Public Const CFG_PRICESOURCE As String = "PriceSource"

    Public Const CFG_PRICESOURCEID As String = "PriceSourceID"

    Public Const CFG_TEXT_FORMAT As String = "PriceSourceTextFormat"

    Public Const CFG_TEXT_DIR As String = "PriceSourceTextDir"

    Public Const CFG_ESIGNAL_USER_ID As String = "PriceSourceeSignalUserId"

    Public Const CFG_IB_WORKSTATION_PATH As String = "PriceSourceIBPath"

    Public Const CFG_CSI_DIR As String = "PriceSourceCSIDir"

    Public Const CFG_MANUAL_FILES_STRUCTURE As String = "ManualFilesFormatInfo"

    Public Const CFG_MANUAL_FILES_DATE_FORMAT As String = "ManualFilesDateFormat"

    Public Const CFG_MANUAL_FILES_DELIMITERS As String = "ManualFilesDelimiter"

    Public Const CFG_PRICE_BAR_BUFFER_SIZE As String = "PriceBarBufferSize"

    Public Const CFG_DSP_TRADE_DISABLE As String = "DisableTrades"
    ''' <summary>
    ''' The trade and action flags below default to the text "False", through VALUE_FALSE, so they
    ''' read back with Boolean.Parse like the other stored flags.
    ''' </summary>
    Public Const CFG_DSP_TRADE_DISABLE_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const CFG_ACTION_BREAKTHROUGHLIMIT As String = "BreakThroughLimit"
    Public Const CFG_ACTION_BREAKTHROUGHLIMIT_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const CFG_ACTION_FORCEREVERSAL As String = "ForceReversal"
    Public Const CFG_ACTION_FORCEREVERSAL_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const CFG_COMPONENT_MOSTRECENTFOLDER As String = "ComponentFolder"

    ''' <summary>
    ''' Both sort keys are looked up by their exact text, including its spelling, so the strings
    ''' must stay as they are for stored sort settings to be found again.
    ''' </summary>
    Public Const CFG_DSP_ADD_STRAT_GRP_SORT_COL As String = "AddStratGroudSortColumn"

    Public Const CFG_DSP_ADD_STRAT_GRP_SORT_ORD As String = "AddStratGroudSortOrder"

    ''' <summary>
    ''' Unlike the CamelCase key strings above, these four strings contain spaces. Three name a
    ''' fixed count per kind of instrument: shares, contracts and units. The fourth names a fixed
    ''' dollar amount.
    ''' </summary>
    Public Const CFG_ORDERQTYTYPE_FIXED_SHARES As String = "Fixed Shares"

    Public Const CFG_ORDERQTYTYPE_FIXED_CONTRACTS As String = "Fixed Contracts"
    Public Const CFG_ORDERQTYTYPE_FIXED_UNITS As String = "Fixed Units"

    Public Const CFG_ORDERQTYTYPE_FIXED_DOLLARS As String = "Fixed Dollars"

    Public Const CFG_SAVE_POSITION_TRADE_LIST As String = "Save Position List"

    Public Const CFG_LASTRESULTDBCONVERTED As String = "Last Converted ResultDB"

    ''' <summary>
    ''' Most commission and slippage keys here have no default constant, so whatever reads them
    ''' supplies its own fallback when nothing is stored.
    ''' </summary>
    Public Const PREF_COMMMETHOD As String = "CommissionMethod"

    Public Const PREF_COMMAMOUNT As String = "CommissionAmount"

    Public Const PREF_COMMPERCENT As String = "CommissionPercent"

    Public Const PREF_SLIPPERCONTRACT As String = "SlippagePerContract"

    Public Const PREF_SLIPPERTRADE As String = "SlippagePerTrade"

    Public Const PREF_SLIPPIPSPERSIDE As String = "SlippagePipsPerSide"

    Public Const PREF_ALLOWPYRAMID As String = "PosLimAllowPyramid"
    ''' <summary>
    ''' Pyramiding is off by default, with at most 50 orders and a pyramid type of "2". All of these
    ''' are text that readers parse.
    ''' </summary>
    Public Const PREF_ALLOWPYRAMID_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const PREF_POSLIMMAXORDERS As String = "PosLimMaxOrders"
    Public Const PREF_POSLIMMAXORDERS_DEFAULT_VALUE As String = "50"

    Public Const PREF_POSLIMPYRAMIDTYPE As String = "PosLimPyramidType"
    Public Const PREF_POSLIMPYRAMIDTYPE_DEFAULT_VALUE As String = "2"

    Public Const PREF_POSLIMMAXSHARES As String = "PosLimMaxShares"
    ''' <summary>
    ''' The maximum-size defaults are 50000 shares, 50000 contracts and 10000000 units. That is 500
    ''' times the 100-share default stock quantity and 100 times the 100000-unit default currency
    ''' quantity.
    ''' </summary>
    Public Const PREF_POSLIMMAXSHARES_DEFAULT_VALUE As String = "50000"

    Public Const PREF_POSLIMMAXCONTRACTS As String = "PosLimMaxContracts"
    Public Const PREF_POSLIMMAXCONTRACTS_DEFAULT_VALUE As String = "50000"

    Public Const PREF_POSLIMMAXUNITS As String = "PosLimMaxUnits"
    Public Const PREF_POSLIMMAXUNITS_DEFAULT_VALUE As String = "10000000"

    Public Const PREF_POSLIMITCURRENT As String = "PosLimMax"

    Public Const PREF_ENABLELOOKINSIDEBAR As String = "EnableLookInsideBar"
    ''' <summary>
    ''' Look-inside-bar is off by default. The tick, second and minute counts each default to 1. The
    ''' daily key has no count default.
    ''' </summary>
    Public Const PREF_ENABLELOOKINSIDEBAR_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const PREF_LOOKINSIDEBARINTERVAL As String = "LookInsideBarInterval"

    Public Const PREF_LOOKINSIDEBARTICK As String = "LookInsideBarTick"

    Public Const PREF_LOOKINSIDEBARSECOND As String = "LookInsideBarSecond"

    Public Const PREF_LOOKINSIDEBARMINUTE As String = "LookInsideBarMinute"

    Public Const PREF_LOOKINSIDEBARDAILY As String = "LookInsideBarDaily"

    Public Const PREF_LOOKINSIDEBARTICKCOUNT As String = "LookInsideBarTickCount"
    Public Const PREF_LOOKINSIDEBARTICKCOUNT_DEFAULT_VALUE As String = VALUE_ONE

    Public Const PREF_LOOKINSIDEBARSECONDCOUNT As String = "LookInsideBarSecondCount"
    Public Const PREF_LOOKINSIDEBARSECONDCOUNT_DEFAULT_VALUE As String = VALUE_ONE

    Public Const PREF_LOOKINSIDEBARMINUTECOUNT As String = "LookInsideBarMinuteCount"
    Public Const PREF_LOOKINSIDEBARMINUTECOUNT_DEFAULT_VALUE As String = VALUE_ONE

    Public Const PREF_MAXBARSREFERENCED As String = "MaxBarsReferenced"
    ''' <summary>
    ''' This default of 50 has the same text as the maximum-orders default but is an independent
    ''' literal. Changing one does not change the other.
    ''' </summary>
    Public Const PREF_MAXBARSREFERENCED_DEFAULT_VALUE As String = "50"

    Public Const PREF_ENABLEPORTFOLIOOBJECTS As String = "EnablePortfolioObjects"
    Public Const PREF_ENABLEPORTFOLIOOBJECTS_DEFAULT_VALUE As String = VALUE_TRUE

    Public Const PREF_TRADESIZETYPE As String = "TradeSizeType"

    Public Const PREF_TRADESIZEBYFIXEDSHARES As String = "FixedShares"

    Public Const PREF_TRADESIZEBYDOLLARPERTRADE As String = "DollarPerTrade"

    Public Const PREF_TRADESIZEFIXEDSHARES As String = "TradeSizeFixedShares"

    Public Const PREF_TRADESIZEDOLLARPERTRADE As String = "TradeSizeDollarPerTrade"

    Public Const PREF_ROUNDDOWNSHARES As String = "RoundDownShares"

    Public Const PREF_MINSHARES As String = "MinShares"

    Public Const PREF_LIMITORDERFILLTYPE As String = "LimitOrderFillType"
    ''' <summary>
    ''' The limit-order fill defaults are type 1, a requirement of 500 shares and a requirement of 5
    ''' trades, all stored as text.
    ''' </summary>
    Public Const PREF_LIMITORDERFILLTYPE_DEFAULT_VALUE As String = VALUE_ONE

    Public Const PREF_LIMITORDERFILLREQSHARES As String = "LimitOrderFillReqShares"
    Public Const PREF_LIMITORDERFILLREQSHARES_DEFAULT_VALUE As String = "500"

    Public Const PREF_LIMITORDERFILLREQTRADES As String = "LimitOrderFillReqTrades"
    Public Const PREF_LIMITORDERFILLREQTRADES_DEFAULT_VALUE As String = "5"

    Public Const PREF_MARKETORDERFILLAMT As String = "MarketOrderFillAmt"
    Public Const PREF_MARKETORDERFILLAMT_DEFAULT_VALUE As String = VALUE_ZERO

    ''' <summary>
    ''' The key text reads NoMarketOrderFillOutsideBar while the constant name says inside bar. A
    ''' stored True therefore carries the sense of the key text, so check which sense a reader
    ''' applies before flipping the default of False.
    ''' </summary>
    Public Const PREF_MARKETORDERFILLINSIDEBAR As String = "NoMarketOrderFillOutsideBar"
    Public Const PREF_MARKETORDERFILLINSIDEBAR_DEFAULT_VALUE As String = VALUE_FALSE

    Public Const PREF_INTRABAROPTIMIZATION As String = "IntraBarOptimization"
    ''' <summary>
    ''' Intrabar optimization and, further down, portfolio objects are the only flags here that
    ''' default to True.
    ''' </summary>
    Public Const PREF_INTRABAROPTIMIZATION_DEFAULT_VALUE As String = VALUE_TRUE

    Public Const PREF_INITIAL_CAPITAL As String = "InitialCapital"
    ''' <summary>
    ''' Initial capital defaults to "100000". This is the same figure as VALUE_ONE_HUNDRED_THOUSAND
    ''' but written as its own literal, so the two can drift apart if only one is edited.
    ''' </summary>
    Public Const PREF_INITIAL_CAPITAL_DEFAULT_VALUE As String = "100000"

    Public Const PREF_ERROR_REPORT_EMAIL As String = "ErrorReportEmail"
    Public Const PREF_ERROR_REPORT_EMAIL_DEFAULT_VALUE As String = "errorreport@vendor.example"

    Public Const PREF_COMMSLIP_MAXDEC As String = "CommissionSlippageMaxDec"

    ''' <summary>
    ''' These are table names for stored results. Several are singular ("Position", "Instrument",
    ''' "Activity") even though their constants are plural, so always use the constants rather than
    ''' retyping the names.
    ''' </summary>
    Public Const TABLE_SUMMARY As String = "Summary"
    Public Const TABLE_TRADERESULTS As String = "TradeResults"
    Public Const TABLE_TRADES As String = "Trades"
    Public Const TABLE_EQUITYCURVE As String = "EquityCurve"
    Public Const TABLE_EQUITYCURVEDATA As String = "EquityCurveData"
    Public Const TABLE_EQUITYRESULTS As String = "EquityResults"
    Public Const TABLE_POSITIONS As String = "Position"
    Public Const TABLE_INSTRUMENTS As String = "Instrument"
    Public Const TABLE_SETTINGS As String = "Settings"
    Public Const TABLE_WFSETTINGS As String = "WalkForwardTradingSettings"
    Public Const TABLE_RUNUP As String = "Runup"
    Public Const TABLE_DRAWDOWN As String = "Drawdown"
    Public Const TABLE_ORDERS As String = "Orders"
    Public Const TABLE_CancelledACTIVITIES As String = "CancelledActivities"
    Public Const TABLE_EXECUTEDACTIVITIES As String = "ExecutedActivities"
    Public Const TABLE_ACTIVITIES As String = "Activity"
    ''' <summary>
    ''' The four trace-log tables match, subject by subject, the four enumTraceLogType members:
    ''' money management cancels, constraint cancels, symbol ranking and portfolio stops.
    ''' </summary>
    Public Const TABLE_TRACELOG_MM As String = "TraceLogMM"
    Public Const TABLE_TRACELOG_CONST As String = "TraceLogConst"
    Public Const TABLE_TRACELOG_RANK As String = "TraceLogRank"
    Public Const TABLE_TRACELOG_PS As String = "TraceLogPortfolioStop"

    ''' <summary>
    ''' The export limit is exactly two batches: 40000 / 20000 = 2. Any batching loop bounded by the
    ''' export limit therefore runs at most twice while both values stay as they are.
    ''' </summary>
    Public Const TABLE_TRADES_BATCH_SIZE As Integer = 20000
    Public Const TABLE_TRADE_MAX_EXPORT As Integer = 40000

    ''' <summary>
    ''' Futures is 1, Forex 2 and Stock 3, the same numbers as ASSETCLASS_FUTURE,
    ''' ASSETCLASS_CURRENCY and ASSETCLASS_STOCK further down. 0 is not a member, so an unset
    ''' AssetClass Integer field matches none of them.
    ''' </summary>
    Public Enum enumAssetClass
        Futures = 1
        Forex = 2
        Stock = 3
    End Enum

    ''' <summary>
    ''' Commission methods start at 0. The constructor of InstrumentCommissionSlippageDefaultRecord1
    ''' leaves CommissionCalculationMethod unset, so a new record starts as PerShare.
    ''' </summary>
    Public Enum enumCommissionMethod
        PerShare = 0
        PerTrade = 1
        PctTotalCost = 2
        PerTradePctTotalCost = 3
        MaxPerTradePctTotalCost = 4
    End Enum

    ''' <summary>
    ''' The codes are sparse (1, 11, 22 through 25, and 50). A loop over a numeric range would hit
    ''' undefined values, so iterate with [Enum].GetValues or use the named members.
    ''' </summary>
    Public Enum enumComponentType
        StandardTrading = 1
        Ranking = 11
        PortfolioStop = 22
        OptimizationObjective = 23
        MoneyManagement = 24
        GroupAllocation = 25
        OpenData = 50
    End Enum

    ''' <summary>
    ''' The codes do not follow bar size. Seconds is 6 although it is finer than Minutes at 2, and
    ''' Invalid is -1. Comparing codes with less-than or greater-than therefore does not compare bar
    ''' lengths.
    ''' </summary>
    Public Enum enumCompressionTypes
        Tick = 1
        Minutes = 2
        Daily = 3
        Weekly = 4
        Monthly = 5
        Seconds = 6
        Invalid = -1
    End Enum

    ''' <summary>
    ''' Declaration order is not numeric order. GrossOpenToEquity (10) and GrossOpenToFixed (11) are
    ''' listed before LongToEquity (5), and MaxPositionsPerSymbol (12) comes last. The Equity and
    ''' Fixed variants sit in numeric pairs 1/2, 3/4, 5/6, 7/8 and 10/11, so do not renumber when
    ''' adding a member.
    ''' </summary>
    Public Enum enumConstraintType
        None = 0
        MarginToEquity = 1
        MarginToFixed = 2
        OpenToEquity = 3
        OpenToFixed = 4
        GrossOpenToEquity = 10
        GrossOpenToFixed = 11
        LongToEquity = 5
        LongToFixed = 6
        ShortToEquity = 7
        ShortToFixed = 8
        MaxPositions = 9
        MaxPositionsPerSymbol = 12
    End Enum

    Public Enum enumDenomType
        None = 0
        CurrentEquity = 1
        Fixed = 2
    End Enum

    Public Enum enumFilterMethod
        ByPercent = 1
        ByPosition = 2
    End Enum

    ''' <summary>
    ''' Categories run from 0 to 14 without gaps. Forex = 12 is the same number as
    ''' CURRENCY_CATEGORY. Future = 0 is also what an unset Integer category field holds.
    ''' </summary>
    Public Enum enumInstrumentCategory
        [Future] = 0
        FutureOption = 1
        Stock = 2
        StockOption = 3
        Index = 4
        CurrencyOption = 5
        MutualFund = 6
        MoneyMarketFund = 7
        IndexOption = 8
        Cash = 9
        Bond = 10
        Spread = 11
        Forex = 12
        CPCSymbol = 13
        Composite = 14
    End Enum

    ''' <summary>
    ''' These start at 1 with None, so 0 is not a member. MMTypeName maps 0 and any other unknown
    ''' code to "None" through its Case Else. MoneyManagementNone further down is 0, not 1, so it
    ''' cannot be compared directly with enumMMType.None.
    ''' </summary>
    Public Enum enumMMType
        None = 1
        EasyLanguage = 2
        FixedFractionalWithMargin = 3
        FixedFractionalWithATRRisk = 4
        FixedFractionalWithStdDeviationRisk = 5
        FixedQuantity = 6
        FixedQuantityByMarket = 7
        FixedAmount = 8
        FixedFractionalByPrice = 9
        FixedFractionalByMarketValue = 10
        FixedAmountWithATRRisk = 11
    End Enum

    ''' <summary>
    ''' Expression (4) has no case of its own in ParameterTypeToInt, so it comes back from that
    ''' function as 1.
    ''' </summary>
    Public Enum enumParamType
        Numeric = 1
        Character = 2
        TrueFalse = 3
        Expression = 4
    End Enum

    Public Enum enumPortfolioParameterType
        TradingStrategy = 1
        MoneyManagementStrategy = 2
        RankingStrategy = 3
        Constraint = 4
        PortfolioStop = 5
    End Enum

    ''' <summary>
    ''' None is 1 here as well, so an unset field holding 0 is not a schedule type.
    ''' </summary>
    Public Enum enumRankSchedType
        None = 1
        BeforeTradingBar = 2
        AfterTradingBar = 3
        AtSpecifiedTime = 4
    End Enum

    Public Enum enumRatioType
        None = 0
        Margin = 1
        Open = 2
        LongOpen = 3
        ShortOpen = 4
        GrossOpen = 5
    End Enum

    ''' <summary>
    ''' Both methods start at 1, so a zero field is neither per-share nor per-trade slippage.
    ''' </summary>
    Public Enum enumSlippageMethod
        PerSharePerSide = 1
        PerTradePerSide = 2
    End Enum

    Public Enum enumStrategyType
        Standard = 1
        EasyLanguage = 2
    End Enum

    ''' <summary>
    ''' From E0DECIMALS to E5DECIMALS the code is the number of decimals plus one; for example
    ''' E2DECIMALS = 3. E6DECIMALS is 23, so "code minus 1" gives the decimal count only up to
    ''' E5DECIMALS. Fraction styles take codes 7 to 22, and AUTO is 0.
    ''' </summary>
    Public Enum enumSymbolDisplayType
        AUTO = 0
        E0DECIMALS = 1
        E1DECIMALS = 2
        E2DECIMALS = 3
        E3DECIMALS = 4
        E4DECIMALS = 5
        E5DECIMALS = 6
        SIMPLESTFRACT = 7
        FRACTHALVES = 8
        FRACTFOURTHS = 9
        FRACTEIGHTS = 10
        FRACTSIXTEENTHS = 11
        FRACTTHIRTYSECONDS = 12
        FRACTSIXTYFOURTHS = 13
        FRACTONETWENTYEIGHTS = 14
        FRACTTWOFIFTYSIXTHS = 15
        FRACT10ANDQUARTERS = 16
        FRACT32ANDHALVES = 17
        FRACT32ANDQUARTERS = 18
        FRACT32ANDEIGHTS = 19
        FRACT32ANDTENTHS = 20
        FRACT64ANDHALVES = 21
        FRACT64ANDTENTHS = 22
        E6DECIMALS = 23
    End Enum

    Public Enum enumSymbolListType
        QuadaRo = 1
        OpenData = 2
        QuadaRoStd = 3
    End Enum

    Public Enum enumTraceLogType
        MMCancelledTrade = 1
        ConstraintCancelledTrade = 2
        SymbolRanking = 3
        PortfolioStop = 4
    End Enum

    ''' <summary>
    ''' Trading modes start at Backtest = 0. AnalysisType shares some names but not all numbers:
    ''' WalkForward is 2 in both, but GeneticOptimization is 6 here, and a numeric cast of 6 gives
    ''' no AnalysisType member. Casting SimulationHistorical (3) would give GeneticAlgorithm.
    ''' </summary>
    Public Enum enumTradingMode
        Backtest = 0
        ShortOptimization = 1
        WalkForward = 2
        SimulationHistorical = 3
        SimulationLiveData = 4
        LiveTrading = 5
        GeneticOptimization = 6
    End Enum

    Public Enum enumVolumeType
        TradeVolume = 1
        TickCount = 2
    End Enum

    Public Enum enumWalkForwardObjectiveType
        NetProfit = 0
        AverageTrade = 1
        ProfitFactor = 2
        SharpeRatio = 3
        CustomObjective = 4
    End Enum

    ''' <summary>
    ''' Codes run from 0 to 26 without gaps. There are four blocks of four for buy (0 to 3), sell
    ''' short (4 to 7), exit (8 to 11) and exit short (12 to 15), then discretionary actions at 16
    ''' to 19 and automatic exits at 20 to 26. The order inside a block differs: the limit order is
    ''' the second buy code (1) but the fourth exit code (11). A code cannot be built as block start
    ''' plus a fixed offset.
    ''' </summary>
    Public Enum ActionType
        BuyOnClose = 0
        BuyWithLimit = 1
        BuyAtMarket = 2
        BuyOnStop = 3
        SellShortOnClose = 4
        SellShortWithLimit = 5
        SellShortAtMarket = 6
        SellShortOnStop = 7
        ExitOnClose = 8
        ExitAtMarket = 9
        ExitOnStop = 10
        ExitWithLimit = 11
        ExitShortOnClose = 12
        ExitShortAtMarket = 13
        ExitShortOnStop = 14
        ExitShortWithLimit = 15
        DiscretionaryBuy = 16
        DiscretionarySellShort = 17
        DiscretionaryExit = 18
        DiscretionaryShortExit = 19
        ExitAtCloseOfSession = 20
        BreakEven = 21
        DollarTrailing = 22
        PercentTrailing = 23
        ProfitTarget = 24
        StopLoss = 25
        PercentStopLoss = 26
    End Enum

    ''' <summary>
    ''' Like the other Structures here, this is a value type. Assigning it copies every field, and
    ''' its String fields start as Nothing rather than empty until set.
    ''' </summary>
    Public Structure AnalysisRecord
        Public ID As Integer
        Public Name As String
        Public Modified As Date
        Public ExecutionID As Integer
        Public InitialCapital As Double
        Public TotalReturn As Double
        Public NumTrades As Integer
        Public AvgTrade As Double
        Public AvgDrawdown As Double
        Public MaxDrawdown As Double
        Public Sharpe As Double
        Public Description As String
        Public Parameters As String
        Public MMParameters As String
        Public IntradayTrading As Boolean
        Public UsesSecondsBars As Boolean
        Public CurrencyName As String
        Public CurrencySymbol As String
        Public CurrencyFormat As String
        Public LastBarDate As Date
        Public Kratio As Double
        Public CustomResult As Double
        Public CustomResultName As String
    End Structure

    Public Enum AnalysisType
        Standard = 0
        Optimization = 1
        WalkForward = 2
        GeneticAlgorithm = 3
    End Enum

    Public Enum AutomaticStopBasis
        Position = 0
        Contract = 1
    End Enum

    ''' <summary>
    ''' Some names repeat from ActionType, but the numbers differ. BreakEven is 0 here and 21 there;
    ''' StopLoss is 5 here and 25 there. Convert between the two by name, never by casting the
    ''' number.
    ''' </summary>
    Public Enum AutomaticStopType
        BreakEven = 0
        ExitOnClose = 1
        DollarTrailing = 2
        PercentTrailing = 3
        ProfitTarget = 4
        StopLoss = 5
    End Enum

    Public Structure MMFunction
        Public ID As Integer
        Public Name As String
    End Structure

    ''' <summary>
    ''' Returns a fixed English label for each enumMMType member by matching its code. Any code
    ''' outside 1 to 11, including an unset 0, falls into Case Else and also reads "None". The label
    ''' alone therefore cannot tell an explicit None from an unknown value.
    ''' </summary>
    Public Shared Function MMTypeName(ByVal typ As enumMMType) As String

        Select Case typ
            Case enumMMType.None
                Return ("None")

            Case enumMMType.FixedQuantity
                Return ("Fixed Quantity")

            Case enumMMType.EasyLanguage
                Return ("EasyLanguage")

            Case enumMMType.FixedFractionalWithATRRisk
                Return ("Fixed Fractional with ATR Risk")

            Case enumMMType.FixedFractionalWithMargin
                Return ("Fixed Fractional with Margin")

            Case enumMMType.FixedFractionalWithStdDeviationRisk
                Return ("Fixed Fractional with Standard Deviation Risk")

            Case enumMMType.FixedQuantityByMarket
                Return ("Fixed Quantity by Market")

            Case enumMMType.FixedAmount
                Return ("Fixed Amount")

            Case enumMMType.FixedFractionalByPrice
                Return ("Fixed Fractional by Price")

            Case enumMMType.FixedFractionalByMarketValue
                Return ("Fixed Fractional by Market Value")

            Case enumMMType.FixedAmountWithATRRisk
                Return ("Fixed Amount with ATR Risk")

            Case Else
                Return ("None")

        End Select

    End Function


    ''' <summary>
    ''' Bundles a system group's bar, ranking and money management settings for execution.
    ''' RankingParms and RefSeries are arrays and MoneyManagementParms is a List, so all three are
    ''' Nothing until assigned. Copying the structure copies only these references, so two copies
    ''' share and change the same elements.
    ''' </summary>
    Public Structure ExecSystemGroup
        Public SystemGroupID As Integer
        Public SGName As String
        Public DataCompression As Integer
        Public BarInterval As Integer
        Public VolumeType As Integer
        Public BarsRequired As Integer
        Public AssetClass As Integer
        Public RankingComponentID As Integer
        Public RankingCompression As Integer
        Public RankingMinuteBars As Integer
        Public RankingCalcCompression As Integer
        Public RankingCalcMinuteBars As Integer
        Public RankingFilterMethod As Integer
        Public RankingFilterLimit As Integer
        Public RankingParms() As ParameterRecord
        Public RankingBarsRequired As Integer
        Public MoneyManagementComponentID As Integer
        Public MoneyManagementParms As List(Of ParameterRecord)
        Public RefSeries() As SystemGroupReferenceSeries
    End Structure

    Public Structure ComponentInfo
        Public ComponentID As Integer
        Public Name As String
        Public Description As String
        Public ComponentType As Integer
        Public DLLName As String
        Public DLLClass As String
    End Structure

    ''' <summary>
    ''' Parms is an array that is Nothing on a fresh record. Check for Nothing before reading its
    ''' Length or looping over it.
    ''' </summary>
    Public Structure ConstraintRecord
        Public ConstraintType As enumConstraintType
        Public Parms() As ConstraintParameterRecord
    End Structure

    Public Structure ConstraintParameterRecord
        Public Type As enumParamType
        Public Name As String
        ''' <summary>
        ''' Value is Object, so under Option Strict On every use needs an explicit conversion that
        ''' agrees with Type.
        ''' </summary>
        Public Value As Object
    End Structure

    Public Enum ConversionTypeCode
        ExchangeProfitLoss = 0
        ExchangeFullValue = 1
    End Enum

    Public Structure CurrencyExchangeRecord_Old
        Public ExchangeRateID As Integer
        Public ExchangeRateIntervalID As Integer
        Public Compression As Integer
        Public BarInterval As Integer
        Public ExchangeSymbol As String
        Public BaseSymbol As String
    End Structure

    ''' <summary>
    ''' Describes a rate built from two legs. Each leg repeats the same seven fields, with suffix 1
    ''' or 2: an inverse flag, the instrument, symbol and price ID, and the ask-side instrument,
    ''' symbol and price ID.
    ''' </summary>
    Public Structure CurrencyExchangeRecord
        Public ExchangeRateID As Integer
        Public IsDailyRate As Boolean
        Public ExchangeSymbol As String
        Public BaseSymbol As String
        Public InversePrice1 As Boolean
        Public InstrumentID1 As Integer
        Public Symbol1 As String
        Public PriceID1 As Integer
        Public InstrumentAskID1 As Integer
        Public SymbolAsk1 As String
        Public PriceAskID1 As Integer

        Public InversePrice2 As Boolean
        Public InstrumentID2 As Integer
        Public Symbol2 As String
        Public PriceID2 As Integer
        Public InstrumentAskID2 As Integer
        Public SymbolAsk2 As String
        Public PriceAskID2 As Integer
    End Structure

    Public Structure CurrencyRecord
        Public Name As String
        Public Description As String
        Public Symbol As String
        Public FormatString As String
    End Structure

    Public Structure DateRange
        Public StartDate As Date
        Public EndDate As Date
    End Structure

    Public Structure EquityCalcRecord
        Public BarDate As Date
        Public Equity As Double
        Public Change As Double
        Public PctChange As Double
    End Structure

    Public Structure ExchangeRateBarRecord
        Public RateDate As Date
        Public WinningCF As Double
        Public LosingCF As Double
    End Structure

    Public Structure ExchangeRatePriceRecord
        Public BarDate As Date
        Public AskRate As Double
        Public BidRate As Double
        Public Missing As Boolean
    End Structure

    Public Structure ExchangeRateRecord
        Public ExchangeRateIntervalID As Integer
        Public RateDate As Date
        Public AskRate As Double
        Public BidRate As Double
    End Structure

    Public Structure ExecutionRecord
        Public ID As Integer
        Public Name As String
        Public Modified As Date
        Public PortfolioID As Integer
        Public InitialCapital As Double
        Public Type As String
        Public StartDate As Date
        Public EndDate As Date
        Public RiskFreeRate As Double
        Public UseAllAvailableDates As Boolean
        Public Locked As Boolean
        Public Objective As String
        Public CustomObjective As String
        Public CustomObjectiveID As Integer
        Public BacktestPeriod As Integer
        Public TradePeriod As Integer
        Public Description As String
        Public DateRangeType As Integer
        Public NumberOfPeriods As Integer
        Public PortfolioXML As String
        Public Iterations As Integer
        Public IntradayTrading As Boolean
        Public CurrencyName As String
        Public CurrencySymbol As String
        Public CurrencyFormat As String
        Public CommissionDesc As String
        Public SlippageDesc As String
        Public ExcludedInstrumentsDesc As String
        Public ResultsSaved As Boolean
    End Structure

    Public Enum PositionType
        ''' <summary>
        ''' ShortPosition takes 1 implicitly, so an unset PositionType field reads as LongPosition.
        ''' </summary>
        LongPosition = 0
        ShortPosition
    End Enum

    Public Structure HistoricalPosition
        Public PositionID As Integer
        Public PositionType As PositionType
        Public Contracts As Double
        Public Price As Double
        Public Commission As Double
        Public StrategyName As String
        Public SubStrategy As String
        Public IsOpen As Boolean
        Public EntryGrpPriceBar As Integer
        Public EntryDate As Date
        Public ExitGrpPriceBar As Integer
        Public ExitDate As Date
        Public Profit As Double
        Public ExitPrice As Double
        Public BarsInPosition As Integer
    End Structure

    Public Structure InstrumentBasedReferenceInstrumentRecord
        Public TradingInstrumentID As Integer
        Public TradingSymbol As String
        Public ReferenceInstrumentID As Integer
        Public ReferenceSymbol As String
        Public ReferenceInstrumentCategory As Integer
        Public ReferencePriceSource As Integer
        Public UseDefault As Boolean
    End Structure

    Public Structure InstrumentCategoryRecord
        Public InstrumentCategory As Integer
        Public InstrumentCategoryName As String
        Public CSCategory As Integer
        Public MarginType As Integer
    End Structure

    Public Structure InstrumentFileRecord
        Public InstrumentFileID As Integer
        Public InstrumentID As Integer
        Public CompressionID As Integer
        Public Minutes As Integer
        Public FullFileName As String
        Public FileFormatID As Integer
        Public FileFormatInfo As String
    End Structure

    Public Enum MarginTypeCode
        MarginValue = 1
        PercentOfShare = 2
    End Enum

    ''' <summary>
    ''' Several code fields here are plain Integers: InstrumentCategory, AssetClass, MarginType,
    ''' CommissionMethod and DisplayType. Their names match enums declared in this class, but the
    ''' type system does not stop an out-of-range number being stored in them.
    ''' </summary>
    Public Structure InstrumentRecord
        Public ID As Integer
        Public Symbol As String
        Public Modified As Date
        Public SymbolRoot As String
        Public Description As String
        Public Exchange As String
        Public InstrumentCategory As Integer
        Public InstrumentCategoryName As String
        Public AssetClass As Integer
        Public PointValue As Double
        Public MinMove As Double
        Public Margin As Double
        Public MarginType As Integer
        Public InvestmentType As Integer
        Public BaseCurrency As String
        Public UseCommissionDefaults As Boolean
        Public ConversionRateID As Integer
        Public CommissionMethod As Integer
        Public CommissionAmount As Double
        Public CommissionPercent As Double
        Public UseSlippageDefaults As Boolean
        Public SlippageContractAmount As Double
        Public SlippageTradeAmount As Double
        Public TextFile As String
        Public FirstBarDate As Date
        Public LastBarDate As Date
        Public PriceSourceID As Integer
        Public PriceSource As String
        Public SessionStartTime As Integer
        Public SessionEndTime As Integer
        Public RegularSession As String
        Public DisplayType As Integer
    End Structure

    Public Structure ParameterInstrumentValueRecord
        Public InstrumentID As Integer
        Public InstanceValue As String
    End Structure

    ''' <summary>
    ''' DefaultValue and Value are Object and need explicit conversion under Option Strict On. Min,
    ''' Max and ParmStep are Double whatever Type says, including Character and TrueFalse.
    ''' </summary>
    Public Structure ParameterRecord
        Public Type As enumParamType
        Public Name As String
        Public DefaultValue As Object
        Public Value As Object
        Public Ranged As Boolean
        Public Min As Double
        Public Max As Double
        Public ParmStep As Double
        Public Description As String
        Public CurVal As Double
    End Structure

    ''' <summary>
    ''' Most measures come in three forms, plain, Pct and FixedPct. Each best and worst twelve-month
    ''' figure carries its own start and end dates for each form, so adding a form means adding the
    ''' dates as well.
    ''' </summary>
    Public Structure PeriodResult
        Public AverageDailyReturn As Double
        Public StdDevDailyReturn As Double
        Public AverageMonthlyReturn As Double
        Public StdDevMonthlyReturn As Double
        Public AverageAnnualReturn As Double
        Public StdDevAnnualReturn As Double
        Public AverageWeeklyReturn As Double
        Public StdDevWeeklyReturn As Double
        Public AverageDailyReturnPct As Double
        Public StdDevDailyReturnPct As Double
        Public AverageMonthlyReturnPct As Double
        Public StdDevMonthlyReturnPct As Double
        Public AverageAnnualReturnPct As Double
        Public StdDevAnnualReturnPct As Double
        Public AverageWeeklyReturnPct As Double
        Public StdDevWeeklyReturnPct As Double
        Public AverageDailyFixedReturnPct As Double
        Public StdDevDailyFixedReturnPct As Double
        Public AverageMonthlyFixedReturnPct As Double
        Public StdDevMonthlyFixedReturnPct As Double
        Public AverageAnnualFixedReturnPct As Double
        Public StdDevAnnualFixedReturnPct As Double
        Public AverageWeeklyFixedReturnPct As Double
        Public StdDevWeeklyFixedReturnPct As Double
        Public PctYearsProfitable As Double
        Public PctMonthsProfitable As Double
        Public PctWeeksProfitable As Double
        Public PctDaysProfitable As Double
        Public BestTwelveMonthReturn As Double
        Public BestTwelveMonthReturnPct As Double
        Public BestTwelveMonthFixedReturnPct As Double
        Public BestTwelveMonthReturnStart As Date
        Public BestTwelveMonthReturnEnd As Date
        Public BestTwelveMonthReturnPctStart As Date
        Public BestTwelveMonthReturnPctEnd As Date
        Public BestTwelveMonthFixedReturnPctStart As Date
        Public BestTwelveMonthFixedReturnPctEnd As Date
        Public WorstTwelveMonthReturn As Double
        Public WorstTwelveMonthReturnPct As Double
        Public WorstTwelveMonthFixedReturnPct As Double
        Public WorstTwelveMonthReturnStart As Date
        Public WorstTwelveMonthReturnEnd As Date
        Public WorstTwelveMonthReturnPctStart As Date
        Public WorstTwelveMonthReturnPctEnd As Date
        Public WorstTwelveMonthFixedReturnPctStart As Date
        Public WorstTwelveMonthFixedReturnPctEnd As Date
        Public NumMonths As Integer
        Public NumYears As Integer
        Public NumWeeks As Integer
        Public NumDays As Integer
        Public CompoundAnnualReturn As Double
        Public CompoundMonthlyReturn As Double
        Public CompoundWeeklyReturn As Double
        Public CompoundDailyReturn As Double
        Public AnnualizedSharpeRatio As Double
        Public ReturnNDaysOut As Double
        Public KRatio As Double
        Public RRR As Double
        Public SharpeRatio As Double
        Public MaxEquityDrawdown As Double
        Public AvgEquityDrawdown As Double
        Public StdDevEquityDrawdown As Double
        Public MaxEquityDrawdownDate As Date
        Public MaxEquityPctDrawdown As Double
        Public AvgEquityPctDrawdown As Double
        Public StdDevEquityPctDrawdown As Double
        Public MaxEquityPctDrawdownDate As Date
        Public MaxFixedEquityPctDrawdown As Double
        Public AvgFixedEquityPctDrawdown As Double
        Public StdDevFixedEquityPctDrawdown As Double
        Public MaxFixedEquityPctDrawdownDate As Date
        Public MaxEquityRunup As Double
        Public AvgEquityRunup As Double
        Public StdDevEquityRunup As Double
        Public MaxEquityRunupDate As Date
        Public MaxEquityPctRunup As Double
        Public AvgEquityPctRunup As Double
        Public StdDevEquityPctRunup As Double
        Public MaxEquityPctRunupDate As Date
        Public MaxFixedEquityPctRunup As Double
        Public AvgFixedEquityPctRunup As Double
        Public StdDevFixedEquityPctRunup As Double
        Public MaxFixedEquityPctRunupDate As Date
        Public AverageTimeToRecovery As TimeSpan
        Public AverageTimeBetweenEquityPeaks As TimeSpan
        Public LongestTimeBetweenEquityPeaks As TimeSpan
    End Structure

    Public Structure PortfolioExecutionRecord
        Public PortfolioID As Integer
        Public Name As String
        Public BaseCurrency As String
        Public CurrencySymbol As String
        Public CurrencyFormat As String
        Public StartDate As Date
        Public DateRangeType As Integer
        Public NumPeriods As Integer
        Public EndDate As Date
        Public InitCapital As Double
        Public RiskFreeRate As Double
        Public SharpePeriod As String
        Public ParameterIterations As Integer
        Public BacktestPeriod As Integer
        Public TradePeriod As Integer
        Public Objective As String
        Public CustomObjectiveID As Integer
        Public IntradayTrading As Boolean
        Public CommissionDesc As String
        Public SlippageDesc As String
        Public ResultsSaved As Boolean
    End Structure

    Public Structure PortfolioParameterRecord
        Public SystemGroupId As Integer
        Public SystemGroupName As String
        Public StrategyInstanceId As Integer
        Public StrategyName As String
        Public Parm As ParameterRecord
    End Structure

    Public Structure PortfolioRecord
        Public ID As Integer
        Public Name As String
        Public Modified As Date
        Public LastProcessed As Date
        Public Currency As String
    End Structure

    Public Structure PortfolioOpenOrder
        Public StrategyGroupID As Integer
        Public PriceID As Integer
        Public InstrumentID As Integer
        Public Symbol As String
        Public IsLong As Boolean
        Public IsEntry As Boolean
        Public IsReversal As Boolean
        ''' <summary>
        ''' Quantity is Integer, while position and trade records keep counts as Double (Contracts).
        ''' Moving a count between them needs an explicit conversion under Option Strict On.
        ''' </summary>
        Public Quantity As Integer
        Public AmountCommitted As Double
        Public TargetPrice As Double
        Public BarDate As DateTime
    End Structure
    Public Structure PortfolioOptimizationParameter
        Public SystemGroupIDX As Integer
        Public SystemGroupStrategyIDX As Integer
        Public PortParameterType As enumPortfolioParameterType
        Public PName As String
        Public ParamType As Integer
        Public MinValue As Double
        Public MaxValue As Double
        Public ParmStep As Double
        Public CurrentValue As Double
        Public Iterations As Integer
        Public CurrentIteration As Integer
    End Structure

    Public Structure PortfolioStopStrategy
        Public ComponentID As Integer
        Public ComponentName As String
        Public ComponentDescr As String
        Public DLLName As String
        Public DLLClass As String
        Public Parms() As ParameterRecord
    End Structure

    Public Structure PriceFileFormatRecord
        Public FileFormatID As Integer
        Public FileFormat As String
        Public DateFmt As String
        Public TimeFmt As String
        Public NumberFmt As String
        Public Separator As String
        Public Delimited As Boolean
        Public FormatDef As String
    End Structure

    Public Structure PriceRankRecord
        Public ID As Integer
        Public RankValue As Double
        Public RankPosition As Integer
        Public RankPercentile As Double
        Public AllowTrading As Boolean
        Public NewRanking As Boolean
        Public ValidRank As Boolean
    End Structure

    Public Structure PriceRecord
        Public ID As Integer
        Public Modified As Date
        Public InstrumentID As Integer
        Public Symbol As String
        Public StartDate As Date
        Public EndDate As Date
        Public CompressionID As Integer
        Public CompressionName As String
        Public Minutes As Integer
        Public VolumeType As Integer
    End Structure

    Public Structure RankingStrategy
        Public ComponentID As Integer
        Public ComponentName As String
        Public ComponentDescr As String
        Public DLLName As String
        Public DLLClass As String
        Public Compression As Integer
        Public MinuteBars As Integer
        Public CalcCompression As Integer
        Public CalcMinuteBars As Integer
        Public FilterMethod As Integer
        ''' <summary>
        ''' FilterLimit is a Double here and in SystemGroupRecord, but
        ''' ExecSystemGroup.RankingFilterLimit is an Integer. Moving a value into that field needs
        ''' an explicit conversion that drops the fraction; for example, CInt(2.5) gives 2, because
        ''' Visual Basic rounds halves to even.
        ''' </summary>
        Public FilterLimit As Double
        Public Parms() As ParameterRecord
        Public BarsRequired As Integer
    End Structure

    Public Structure ReferenceSeriesRecord
        Public DataIndex As Integer
        Public RefInstrumentID As Integer
        Public ReferenceSymbol As String
        Public RefInstrumentCategory As Integer
        Public RefPriceSourceID As Integer
        Public UseTradingInstrument As Boolean
        Public OverrideDefaultInterval As Boolean
        Public Compression As Integer
        Public Minutes As Integer
        Public InstBasedReference() As InstrumentBasedReferenceInstrumentRecord
        Public Undefined As Boolean
    End Structure

    Public Structure RollRateRecord
        Public RateDate As Date
        Public LongRate As Double
        Public ShortRate As Double
    End Structure


    Public Structure RunupDrawdownCalcRecord
        Public StartDate As Date
        Public EndDate As Date
        Public RecoveryDate As Date
        Public High As Double
        Public Low As Double
    End Structure

    Public Structure StrategyFunctionRecord
        Public ID As Integer
        Public Name As String
        Public Modified As Date
        Public Type As String
        Public FunctionText As String
    End Structure

    ''' <summary>
    ''' UserFunctions, InputParameters and DataSeries are arrays that stay Nothing until assigned.
    ''' Copying the record shares them rather than duplicating them.
    ''' </summary>
    Public Structure StrategyRecord
        Public ID As Integer
        Public Name As String
        Public DisplayName As String
        Public Modified As Date
        Public Type As String
        Public Version As String
        Public ComponentID As Integer
        Public EasyLanguage As String
        Public ELMoneyManagementDefined As Boolean
        Public TradingDLLName As String
        Public TradingClass As String
        Public TradingClassDescription As String
        Public SyntaxType As Integer
        Public Buy As Boolean
        Public Sell As Boolean
        Public SellShort As Boolean
        Public BuyCover As Boolean
        Public Status As String
        Public UserFunctions() As UserFunctionRecord
        Public InputParameters() As ParameterRecord
        Public DataSeries() As Integer
    End Structure

    Public Structure SystemGroupRecord
        Public ID As Integer
        Public Name As String
        Public Modified As Date
        Public AssetClass As Integer
        Public Compression As Integer
        Public CompressionName As String
        Public Minutes As Integer
        Public BarsRequired As Integer
        Public VolumeType As Integer
        Public MoneyManagementComponentID As Integer
        Public RankingComponentID As Integer
        Public RankingCompression As Integer
        Public RankingMinuteBars As Integer
        Public RankingCalcCompression As Integer
        Public RankingCalcMinuteBars As Integer
        Public RankingFilterMethod As Integer
        Public RankingFilterLimit As Double
        Public RankingBarsRequired As Integer
        Public SessionStartTime As Integer
        Public SessionEndTime As Integer
    End Structure

    ''' <summary>
    ''' The four arrays are independent, and nothing in the structure keeps their lengths equal.
    ''' Code that walks them with one index must size them together.
    ''' </summary>
    Public Structure SystemGroupReferenceSeries
        Public DataIndex As Integer
        Public TradingInstrumentID() As Integer
        Public PriceID() As Integer
        Public OverrideDefaultInterval As Boolean
        Public CompressionID() As Integer
        Public Minutes() As Integer
    End Structure

    Public Structure SystemGroupStrategy
        Public SystemGroupId As Integer
        Public StrategyInstId As Integer
        Public Name As String
        Public Modified As Date
        Public StrategyType As String
        Public SyntaxType As Integer
        Public StrategyText As String
        Public StrategyVersion As String
        Public StrategyDLLName As String
        Public StrategyDLLClass As String
        ''' <summary>
        ''' Parameters is a List that is Nothing until created. Copies of the structure share the
        ''' same list.
        ''' </summary>
        Public Parameters As List(Of SystemGroupStrategyParameter)
    End Structure

    Public Structure SystemGroupStrategyParameter
        Public Name As String
        Public Descr As String
        Public ParamType As Integer
        Public Ranged As Boolean
        Public MinValue As Double
        Public MaxValue As Double
        Public ParmStep As Double
        Public InstanceValue As String
        Public Iterations As Integer
    End Structure

    Public Structure TradeFileIndex
        Public RecPos As Long
        Public PositionID As Integer
        Public InstrumentID As Integer
    End Structure

    Public Enum TradeType
        ''' <summary>
        ''' The implicit values are LongEntry 0, LongExit 1, ShortEntry 2 and ShortExit 3. Exits
        ''' have the odd codes, but IsTradeExit tests the named members, not parity.
        ''' </summary>
        LongEntry
        LongExit
        ShortEntry
        ShortExit
    End Enum

    ''' <summary>
    ''' A fixed negative marker value. Compare against the constant rather than repeating the
    ''' number.
    ''' </summary>
    Public Const ANY_MATCHING_POSITION As Integer = -111

    Public Const RPT_SHARPE_RATIO_ROLLING_12 As Integer = 12
    Public Const RPT_SHARPE_RATIO_ROLLING_24 As Integer = 24
    Public Const RPT_SHARPE_RATIO_ROLLING_36 As Integer = 36

    ''' <summary>
    ''' This 0 differs from enumMMType.None, which is 1. Values from the two numbering schemes
    ''' cannot be mixed in one comparison.
    ''' </summary>
    Public Const MoneyManagementNone As Integer = 0

    Public Const ASSETCLASS_STOCK As Integer = 3
    Public Const ASSETCLASS_FUTURE As Integer = 1
    Public Const ASSETCLASS_CURRENCY As Integer = 2

    Public Structure TradeRecord
        Public TradeNumber As Integer
        Public InstrumentID As Integer
        Public Symbol As String
        Public PositionID As Double
        Public InstrumentCat As Integer
        Public AssetClass As Integer
        Public PointVal As Double
        Public BarIndex As Integer
        Public TradeDate As Date
        Public SignalDate As Date
        Public Type As TradeType
        Public TradeTypeDesc As String
        Public Price As Double
        Public Contracts As Double
        Public Commissions As Double
        Public Profit As Double
        Public PercentProfit As Double
        Public BarsInTrade As Integer
        Public TimeInTrade As TimeSpan
        Public GroupIndex As Integer
        Public StrategyIndex As Integer
        Public StrategyName As String
        Public SubStrategy As String
        Public WinLoss As String
        Public OpenPrice As Double
        Public HighPrice As Double
        Public LowPrice As Double
        Public DrawDown As Double
        Public DrawdownDate As Date
        Public DrawdownPct As Double
        Public DrawdownPctDate As Date
        Public Runup As Double
        Public RunupDate As Date
        Public RunupPct As Double
        Public RunupPctDate As Date
        Public MoneyManagement As String
        Public MoneyManagementType As String
        Public Constraint As String
        Public RealizedPriceChange As Double
        Public PotentialPriceChange As Double
        Public EntryPrice As Double
        Public Efficiency As Double
        Public EntryEfficiency As Double
        Public ExitEfficiency As Double
        Public IsExit As Boolean    'used by PM
        Public RollAmount As Double
    End Structure

    Public Structure TraceLogRecord
        Public ContextID As Integer
        Public Context2ID As Integer
        Public BarDate As Date
        Public LogString As String
    End Structure

    Public Structure TradeResultRecord
        Public InstrumentID As Integer
        Public Symbol As String
        Public AverageTrade As Double
        Public AverageTradeBars As Double
        Public AverageTradeTime As TimeSpan
        Public AverageWinTradeTime As TimeSpan
        Public AverageLoseTradeTime As TimeSpan
        Public AverageTradeSeconds As Long
        Public AverageWinTradeSeconds As Long
        Public AverageLoseTradeSeconds As Long
        Public AverageTradePercent As Double
        Public MaxConsecutiveLosers As Integer
        Public tmpMaxConsecutiveLosers As Integer
        Public MaxConsecutiveWinners As Integer
        Public tmpMaxConsecutiveWinners As Integer
        Public NumLosingTrades As Integer
        Public NumWinningTrades As Integer
        Public MaxLoss As Double
        Public MaxWin As Double
        Public MaxWinPct As Double
        Public MaxLossPct As Double
        Public NetProfit As Double
        Public PercentProfitable As Double
        Public ProfitFactor As Double
        Public StdDevTrade As Double
        Public StdDevTradePct As Double
        Public SumTradePercent As Double
        Public GrossLoss As Double
        Public GrossProfit As Double
        Public NumTrades As Integer
        Public WinLossRatio As Double
        Public CommissionPaid As Double
        Public CommissionPaidOnFutures As Double
        Public CommissionPaidOnEquities As Double
        Public CommissionPaidOnCurrencies As Double
        Public OpenPositionGrossProfit As Double
        Public OpenPositionGrossLoss As Double
        Public OpenPositionProfit As Double
        Public MaxTradeRunup As Double
        Public MaxTradeRunupDate As Date
        Public MaxTradeRunupPct As Double
        Public MaxTradeRunupPctDate As Date
        Public MaxTradeDrawdown As Double
        Public MaxTradeDrawdownDate As Date
        Public MaxTradeDrawdownPct As Double
        Public MaxTradeDrawdownPctDate As Date
        Public AverageTradeRunup As Double
        Public AverageTradeRunupPct As Double
        Public AverageTradeDrawdown As Double
        Public AverageTradeDrawdownPct As Double
        Public StdDevTradeRunup As Double
        Public StdDevTradeRunupPct As Double
        Public StdDevTradeDrawdown As Double
        Public StdDevTradeDrawdownPct As Double
        Public AverageTotalEfficiency As Double
        Public tmpNumEfficiency As Double
        Public StdDevTotalEfficiency As Double

        Public AverageEntryEfficiency As Double
        Public tmpNumEntryEfficiency As Double
        Public StdDevEntryEfficiency As Double

        Public AverageExitEfficiency As Double
        Public tmpNumExitEfficiency As Double
        Public StdDevExitEfficiency As Double

        Public NumSymbolsTraded As Double
        Public tScore As Double
        Public Significance As Boolean
    End Structure

    Public Structure UserFunctionRecord
        Public Name As String
        Public FunctionCode As String
        Public ReturnType As enumParamType
    End Structure

    Public Structure WalkForwardOptimizationSymbolBars
        Public SystemGroupIDX As Integer
        Public Symbol As String
        Public NumberOfBars As Integer
    End Structure

    Public Structure WalkForwardResultRecord
        Public WFBacktestPeriodID As Integer
        Public WFIteration As Integer
        Public StartDate As Date
        Public EndDate As Date
        Public ParameterXML As String
        Public NetProfit As Double
        Public OpenPositionProfit As Double
        Public AverageTrade As Double
        Public ProfitFactor As Double
        Public SharpeRatio As Double
        Public CustomObjective As Double
    End Structure

    Public Structure RollRateRequest
        Public rrID As Integer
        Public Symbol As String
    End Structure

    Public Structure PriceBarRecord
        Public PriceID As Integer
        Public PriceDate As DateTime
        Public openPrice As Double
        Public highPrice As Double
        Public lowPrice As Double
        Public closePrice As Double
        Public vol As Double
        Public openInterest As Double
        ''' <summary>
        ''' Assigns each argument to the field of the same position. A structure also keeps its
        ''' parameterless form, which leaves PriceID and every price at 0 and PriceDate at the
        ''' default Date.
        ''' </summary>
        Public Sub New(ByVal pid As Integer, ByVal pd As Date, ByVal open As Double, ByVal high As Double, ByVal low As Double, ByVal close As Double, ByVal v As Double, ByVal oi As Double)

            PriceID = pid
            PriceDate = pd
            openPrice = open
            highPrice = high
            lowPrice = low
            closePrice = close
            vol = v
            openInterest = oi

        End Sub
    End Structure

    Public Structure SystemGroupPriceBarDates
        Public PortBarID As Integer
        Public BarDate As DateTime
    End Structure

    ''' <summary>
    ''' CompressionID and the text Compression are separate fields, and nothing here keeps them in
    ''' agreement, so set both when building a request.
    ''' </summary>
    Public Structure SystemGroupPriceRequest
        Public SystemGroupID As Integer
        Public CompressionID As Integer
        Public Compression As String
        Public BarInterval As Integer
        Public VolumeType As Integer
        Public InstrumentID As Integer
        Public Symbol As String
        Public InstrumentCategory As Integer
        Public InstrumentCurrency As String
        Public PriceSourceID As Integer
        Public PriceID As Integer
        Public AvailableStartDate As Date
        Public AvailableEndDate As Date
        Public BarsRequired As Integer
        Public Required As Boolean
    End Structure


    Public Structure SystemGroupAllocationRecord
        Public SysGrpID As Integer
        Public AllocationType As Integer
        Public AllocationParms() As ParameterRecord
        Public AllocationInfo As ComponentInfo
    End Structure

    Public Structure SystemGroupPriceIDS
        Public SystemGroupID As Integer
        Public PriceID As Integer
        Public InstrumentID As Integer
    End Structure

    Public Structure SystemGroupPBar
        Public IsMissing As Boolean
        Public Open As Double
        Public High As Double
        Public Low As Double
        Public Close As Double
        Public Volume As Double
        Public OpenInterest As Double
    End Structure

    ''' <summary>
    ''' UNKNOWN is 0, and each later member takes the next number implicitly: cUSD is 1, cCAD 2,
    ''' cARS 3 and so on. Inserting or reordering a member renumbers everything after it. The
    ''' members are three-letter currency codes prefixed with c.
    ''' </summary>
    Public Enum TSCurrency
        UNKNOWN = 0
        cUSD
        cCAD
        cARS
        cAMD
        cAUD
        cATS
        cAZM
        cBHD
        cBDT
        cBBD
        cBYB
        cBEF
        cBMD
        cBOB
        cBWP
        cBRL
        cBGL
        cCLP
        cCNY
        cCOP
        cCRC
        cHRK
        cCYP
        cCZK
        cDKK
        cECS
        cEGP
        cSVC
        cEEK
        cEUR
        cFJD
        cFIM
        cFRF
        cDEM
        cGHC
        cGRD
        cHNL
        cHKD
        cHUF
        cISK
        cINR
        cIDR
        cIRR
        cIEP
        cILS
        cITL
        cXOF
        cJMD
        cJPY
        cJOD
        cKZT
        cKES
        cKRW
        cKWD
        cLVL
        cLTL
        cLUF
        cMKD
        cMYR
        cMTL
        cMUR
        cMXN
        cMNT
        cMAD
        cNAD
        cNLG
        cNZD
        cNGN
        cNOK
        cOMR
        cPKR
        cPAB
        cPYG
        cPEN
        cPHP
        cPLN
        cPTE
        cROL
        cRUB
        cSAR
        cSGD
        cSKK
        cSIT
        cZAR
        cESP
        cLKR
        cSZL
        cSEK
        cCHF
        cTWD
        cTJR
        cTHB
        cTTD
        cTND
        cTRY
        cUAH
        cGBP
        cUYU
        cUZS
        cVEB
        cYUM
        cZWD
    End Enum

    ''' <summary>
    ''' FixedQty = 1 and FixedAmount = 2 are the numbers that the QtyType fields of
    ''' InstrumentDefaultQuantityRecord hold.
    ''' </summary>
    Public Enum enumDefaultQtyType
        FixedQty = 1
        FixedAmount = 2
    End Enum

    ''' <summary>
    ''' This is a class, unlike the structures around it, so assignment shares one instance instead
    ''' of copying it. The constructor sets every count to 0 and every rounding method to
    ''' NoRounding. The three quantity types are left at 0, which is neither FixedQty nor
    ''' FixedAmount until real values are loaded.
    ''' </summary>
    Public Class InstrumentDefaultQuantityRecord
        Public QtyTypeStocks As Integer  '1=Quantity, 2=Amount
        Public QtyStocks As Integer
        Public MinQtyStocks As Integer
        Public QtyTypeFutures As Integer  '1=Quantity, 2=Amount
        Public QtyFutures As Integer
        Public MinQtyFutures As Integer
        Public QtyTypeCurrency As Integer  '1=Quantity, 2=Amount
        Public QtyCurrency As Integer
        Public MinQtyCurrency As Integer
        Public StockRoundedQty As Integer
        Public StockRoundingMethod As RoundingMethod
        Public FuturesRoundedQty As Integer
        Public FuturesRoundingMethod As RoundingMethod
        Public CurrenciesRoundedQty As Integer
        Public CurrenciesRoundingMethod As RoundingMethod

        Sub New()
            QtyTypeStocks = 0
            QtyStocks = 0
            MinQtyStocks = 0
            QtyTypeFutures = 0
            QtyFutures = 0
            MinQtyFutures = 0
            QtyTypeCurrency = 0
            QtyCurrency = 0
            MinQtyCurrency = 0
            StockRoundedQty = 0
            StockRoundingMethod = RoundingMethod.NoRounding
            FuturesRoundedQty = 0
            FuturesRoundingMethod = RoundingMethod.NoRounding
            CurrenciesRoundedQty = 0
            CurrenciesRoundingMethod = RoundingMethod.NoRounding
        End Sub
    End Class

    ''' <summary>
    ''' NoRounding is 0, so an unset RoundingMethod field already means no rounding. RoundDown is 1
    ''' and RoundToNearest is 2.
    ''' </summary>
    Public Enum RoundingMethod
        NoRounding = 0
        RoundDown = 1
        RoundToNearest = 2
    End Enum

    Public Class InstrumentCommissionSlippageDefaultRecord1

        Public CSCategory As Integer
        Public CSCategoryName As String
        Public CommissionCalculationMethod As enumCommissionMethod
        Public CommissionAmount As Double
        Public CommissionPercent As Double
        Public SlippageContractAmount As Double
        Public SlippageTradeAmount As Double

        Sub New()
            ' CSCategory starts at -1 rather than 0, so a fresh record can be told apart from one
            ' assigned category 0. The commission method is left unset and so starts as PerShare.
            CSCategory = -1
            CSCategoryName = String.Empty
            CommissionAmount = 0
            CommissionPercent = 0
            SlippageContractAmount = 0
            SlippageTradeAmount = 0
        End Sub
    End Class

    Public Class MarginSettingsRecord
        Public EquitiesMarginPercent As Double
        Public MajorCurrencyMargin As Double
        Public MinorCurrencyMargin As Double

        Sub New()
            EquitiesMarginPercent = 0.0
            MajorCurrencyMargin = 0.0
            MinorCurrencyMargin = 0.0
        End Sub
    End Class

    ''' <summary>
    ''' Visual Basic date literals are read month first whatever the machine culture. The two
    ''' constants hold different values, so a date field can be tested against each one by equality
    ''' without confusing them.
    ''' </summary>
    Public Const NEVER_EXPIRES As Date = #9/9/9999#
    Public Const ONE_BAR As Date = #8/8/8888#

    ''' <summary>
    ''' Matches the text against both the fixed English labels and the localized resource labels, so
    ''' a description saved in either form counts as an exit. Matching is exact text equality, so
    ''' any other spelling returns False.
    ''' </summary>
    Public Shared Function IsTradeExit(ByVal sTradeType As String) As Boolean
        Select Case sTradeType
            Case "Long Exit", "Short Exit", pmResources.Properties.Resources.DISPLAY_TRADE_TYPE_LONG_EXIT, pmResources.Properties.Resources.DISPLAY_TRADE_TYPE_SHORT_EXIT
                Return (True)
            Case Else
                Return (False)
        End Select

    End Function
    ''' <summary>
    ''' Only LongExit and ShortExit return True. LongEntry, ShortEntry and any out-of-range number
    ''' cast to TradeType return False.
    ''' </summary>
    Public Shared Function IsTradeExit(ByVal eTradeType As pmData.TradeType) As Boolean
        Select Case eTradeType
            Case pmData.TradeType.LongExit, pmData.TradeType.ShortExit
                Return (True)
            Case Else
                Return (False)
        End Select

    End Function
    ''' <summary>
    ''' Numeric, Character and TrueFalse map to 1, 2 and 3, the same as their enum values.
    ''' Expression (4) and any unknown value fall to Case Else and become 1, so an expression
    ''' parameter written through this function reads back as Numeric.
    ''' </summary>
    Public Shared Function ParameterTypeToInt(ByVal pt As enumParamType) As Integer

        Select Case pt
            Case enumParamType.Numeric
                Return 1

            Case enumParamType.Character
                Return 2

            Case enumParamType.TrueFalse
                Return 3

            Case Else
                Return 1

        End Select

    End Function

    ''' <summary>
    ''' Turns a stored price-source ID into its display-name constant. IDs 1 to 4 and 6 to 8 have
    ''' names; 5, 0 and any other number return the literal "Undefined". The return type is Object
    ''' although every branch returns a String, so under Option Strict On callers must convert it
    ''' with CStr or DirectCast before using it as text.
    ''' </summary>
    Public Shared Function PriceSourceName(ByVal iPS As Integer) As Object
        Select Case iPS
            Case CFG_PRICESOURCE_TYPE.QUADARO

                Return (pmData.PRICE_SRC_TS83)

            Case CFG_PRICESOURCE_TYPE.CSI

                Return (pmData.PRICE_SRC_CSI)

            Case CFG_PRICESOURCE_TYPE.MANUAL_FILES

                Return (pmData.PRICE_SRC_PSTEXT)

            Case CFG_PRICESOURCE_TYPE.BLOOMBERG

                Return (pmData.PRICE_SRC_BLOOMBERG)

            Case CFG_PRICESOURCE_TYPE.IB

                Return (pmData.PRICE_SRC_IB)

            Case CFG_PRICESOURCE_TYPE.CQG

                Return (pmData.PRICE_SRC_CQG)

            Case CFG_PRICESOURCE_TYPE.ESIGNAL_STANDARD

                Return (pmData.PRICE_SRC_ESIGNALSTANDARD)

            Case Else

                Return ("Undefined")

        End Select

    End Function

    ''' <summary>
    ''' Bar offsets counted back from the bar in hand: 0 for the current bar, 1 for the one before
    ''' it.
    ''' </summary>
    Public Const CURRENT_BAR As Integer = 0
    Public Const PREVIOUS_BAR As Integer = 1

    Public Const PMTrading As String = "PM Trading"
    Public Const TS8 As String = "TS 8 or above"
    Public Const TS2000i As String = "TS 2000i"

    'Note: these ID's cannot change as they are stored as a preference value in PM
    Public Enum CFG_PRICESOURCE_TYPE
        ''' <summary>
        ''' The numbers skip 5: the fifth member is 6. Code that loops from 1 to the member count
        ''' would therefore miss 8 and pass through an unused ID.
        ''' </summary>
        QUADARO = 1
        CSI = 2
        MANUAL_FILES = 3
        BLOOMBERG = 4
        IB = 6
        CQG = 7
        ESIGNAL_STANDARD = 8
    End Enum

    'Price Source Names
    Public Const PRICE_SRC_PSTEXT As String = "Portfolio Maestro Price Files"
    Public Const PRICE_SRC_BLOOMBERG As String = "Bloomberg"
    Public Const PRICE_SRC_CQG As String = "CQG"
    Public Const PRICE_SRC_CSI As String = "CSI"
    Public Const PRICE_SRC_ESIGNALSTANDARD As String = "eSignal"
    Public Const PRICE_SRC_IB As String = "Interactive Brokers"
    Public Const PRICE_SRC_TS83 As String = "QuadaRo"

    ''' <summary>
    ''' Each trial code is its full code plus 2: PM_TYPE_PM (1) becomes PM_TYPE_PMTRIAL (3), and
    ''' PM_TYPE_TS (2) becomes PM_TYPE_TSTRIAL (4). Subtracting 2 from a trial code gives its full
    ''' type.
    ''' </summary>
    Public Const PM_TYPE_TS As Integer = 2
    Public Const PM_TYPE_PM As Integer = 1
    Public Const PM_TYPE_TSTRIAL As Integer = 4
    Public Const PM_TYPE_PMTRIAL As Integer = 3

    ''' <summary>
    ''' Equal to enumInstrumentCategory.Forex (12), kept as a plain Integer so it compares directly
    ''' with Integer category fields such as InstrumentRecord.InstrumentCategory.
    ''' </summary>
    Public Const CURRENCY_CATEGORY As Integer = 12

    ''' <summary>
    ''' Settings for the genetic search used by the GeneticOptimization trading mode: a mutation
    ''' probability of 0.05, one chance in twenty, and a population capped at 100.
    ''' </summary>
    Public Const MUTATION_PROBABILITY As Double = 0.05
    Public Const MAX_POPULATION_SIZE As Integer = 100

End Class
