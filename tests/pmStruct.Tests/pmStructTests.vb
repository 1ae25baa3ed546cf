''' <summary>
''' Tests of pmData and pmOrderFillType, called as a caller of the library would call them.
''' </summary>
Public Class pmStructTests

    <Fact>
    Public Sub MMTypeName_NamesEachTypeAndReadsNoneOutsideTheEnum()
        Assert.Equal("Fixed Fractional with ATR Risk", pmData.MMTypeName(pmData.enumMMType.FixedFractionalWithATRRisk))
        Assert.Equal("Fixed Amount with ATR Risk", pmData.MMTypeName(pmData.enumMMType.FixedAmountWithATRRisk))
        ' 0 names no member of enumMMType, yet MMTypeName must still return "None" instead of
        ' failing.
        Assert.Equal("None", pmData.MMTypeName(CType(0, pmData.enumMMType)))
    End Sub

    <Fact>
    Public Sub IsTradeExitFromLabel_TrueForExitLabelsInAnyUICulture()
        ' CurrentUICulture is changed below, so it is saved first and restored in Finally. This
        ' keeps a failed assertion from leaving the other culture in place for later tests on the
        ' same thread.
        Dim saved = CultureInfo.CurrentUICulture
        Try
            ' The same labels are checked under two UI cultures, so the label match must not
            ' depend on the UI culture. An empty label must count as no exit.
            For Each name In {"en-US", "de-DE"}
                CultureInfo.CurrentUICulture = New CultureInfo(name)
                Assert.True(pmData.IsTradeExit("Long Exit"))
                Assert.True(pmData.IsTradeExit("Short Exit"))
                Assert.False(pmData.IsTradeExit("Short Entry"))
                Assert.False(pmData.IsTradeExit("Long Entry"))
                Assert.False(pmData.IsTradeExit(""))
            Next
        Finally
            CultureInfo.CurrentUICulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub IsTradeExitFromType_OnlyLongExitAndShortExit()
        Assert.True(pmData.IsTradeExit(pmData.TradeType.LongExit))
        Assert.True(pmData.IsTradeExit(pmData.TradeType.ShortExit))
        Assert.False(pmData.IsTradeExit(pmData.TradeType.LongEntry))
        Assert.False(pmData.IsTradeExit(pmData.TradeType.ShortEntry))
    End Sub

    <Fact>
    Public Sub ParameterTypeToInt_OneToThreeAndOneForTheRest()
        Assert.Equal(2, pmData.ParameterTypeToInt(pmData.enumParamType.Character))
        Assert.Equal(3, pmData.ParameterTypeToInt(pmData.enumParamType.TrueFalse))
        Assert.Equal(1, pmData.ParameterTypeToInt(pmData.enumParamType.Expression))
        ' 99 names no member of enumParamType, so it falls to the same result, 1, that Expression
        ' gets.
        Assert.Equal(1, pmData.ParameterTypeToInt(CType(99, pmData.enumParamType)))
    End Sub

    <Fact>
    Public Sub PriceSourceName_NamesEachSourceAndUndefinedOtherwise()
        Assert.Equal(pmData.PRICE_SRC_TS83, CStr(pmData.PriceSourceName(pmData.CFG_PRICESOURCE_TYPE.QUADARO)))
        Assert.Equal(pmData.PRICE_SRC_PSTEXT, CStr(pmData.PriceSourceName(pmData.CFG_PRICESOURCE_TYPE.MANUAL_FILES)))
        Assert.Equal(pmData.PRICE_SRC_ESIGNALSTANDARD, CStr(pmData.PriceSourceName(pmData.CFG_PRICESOURCE_TYPE.ESIGNAL_STANDARD)))
        ' 0 and 5 both lie outside the named sources, so both must map to "Undefined".
        Assert.Equal("Undefined", CStr(pmData.PriceSourceName(0)))
        Assert.Equal("Undefined", CStr(pmData.PriceSourceName(5)))
    End Sub

    <Fact>
    Public Sub OrderFillType_RoundTripsEqualityAndRejectsOtherNumbers()
        For n = 1 To 4
            Dim fill = pmOrderFillType.FromNumeric(n)
            Assert.Equal(n, fill.Value)
            ' Passing Value back through FromNumeric must give an instance that is equal to the
            ' original under =.
            Assert.True(pmOrderFillType.FromNumeric(fill.Value) = fill)
        Next
        Assert.True(pmOrderFillType.FromNumeric(2) = pmOrderFillType.LegacyExceeds)
        Assert.True(pmOrderFillType.Legacy <> pmOrderFillType.TradeBased)
        ' Equals with a boxed Integer 3 must be false even though VolumeBased's Value is 3. So
        ' Equals does not match a plain number.
        Assert.False(pmOrderFillType.VolumeBased.Equals(CObj(3)))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() pmOrderFillType.FromNumeric(0))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() pmOrderFillType.FromNumeric(5))
        ' An instance from the parameterless constructor must equal none of the four numbered
        ' instances.
        Dim unset As New pmOrderFillType()
        For n = 1 To 4
            Assert.False(unset = pmOrderFillType.FromNumeric(n))
        Next
    End Sub

    <Fact>
    Public Sub DefaultValues_ConvertToTheNumbersTheirNamesSay()
        ' Each default constant is converted with CInt and must give the number that its name
        ' states.
        Assert.Equal(0, CInt(pmData.VALUE_ZERO))
        Assert.Equal(1, CInt(pmData.VALUE_ONE))
        Assert.Equal(10, CInt(pmData.VALUE_TEN))
        Assert.Equal(100, CInt(pmData.VALUE_ONE_HUNDRED))
        Assert.Equal(1000, CInt(pmData.VALUE_ONE_THOUSAND))
        Assert.Equal(10000, CInt(pmData.VALUE_TEN_THOUSAND))
        Assert.Equal(100000, CInt(pmData.VALUE_ONE_HUNDRED_THOUSAND))
        Assert.Equal(10, CInt(pmData.CFG_ROUNDEDQTY_CURRENCYAMOUNT_DEFAULT_VALUE))
        Assert.Equal("RoundedQtyCurrency", pmData.CFG_ROUNDEDQTY_CURRENCYAMOUNT)
    End Sub

End Class
