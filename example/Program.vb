''' <summary>
''' A caller of pmStruct: calls each look-up once or twice and prints what comes back.
''' </summary>
Module Program

    Sub Main()
        Console.WriteLine("MMTypeName(FixedAmount): " & pmData.MMTypeName(pmData.enumMMType.FixedAmount))
        ' Casting 0 to enumMMType gives a value that names no member, and the tests expect
        ' MMTypeName to return "None" for it.
        Console.WriteLine("MMTypeName(0): " & pmData.MMTypeName(CType(0, pmData.enumMMType)))
        ' IsTradeExit has an overload that takes a label string and one that takes a TradeType.
        ' These two calls use the string overload, and the next two use the TradeType overload.
        Console.WriteLine("IsTradeExit(""Short Exit""): " & pmData.IsTradeExit("Short Exit"))
        Console.WriteLine("IsTradeExit(""Short Entry""): " & pmData.IsTradeExit("Short Entry"))
        Console.WriteLine("IsTradeExit(LongExit): " & pmData.IsTradeExit(pmData.TradeType.LongExit))
        Console.WriteLine("IsTradeExit(LongEntry): " & pmData.IsTradeExit(pmData.TradeType.LongEntry))
        Console.WriteLine("ParameterTypeToInt(TrueFalse): " & pmData.ParameterTypeToInt(pmData.enumParamType.TrueFalse))
        Console.WriteLine("ParameterTypeToInt(Expression): " & pmData.ParameterTypeToInt(pmData.enumParamType.Expression))
        Console.WriteLine("PriceSourceName(IB): " & CStr(pmData.PriceSourceName(pmData.CFG_PRICESOURCE_TYPE.IB)))
        ' 5 names none of the price sources, and the tests expect PriceSourceName to return
        ' "Undefined" for it. The result goes through CStr before it is joined to the text.
        Console.WriteLine("PriceSourceName(5): " & CStr(pmData.PriceSourceName(5)))
        Dim fill = pmOrderFillType.FromNumeric(3)
        ' FromNumeric(3) returns an instance that equals VolumeBased under =, and its Value reads
        ' back 3.
        Console.WriteLine("FromNumeric(3) = VolumeBased: " & (fill = pmOrderFillType.VolumeBased) & ", Value: " & fill.Value)
        Try
            ' The tests show FromNumeric throwing for both 0 and 5, so this result is never used.
            ' The Catch lets Main go on to the remaining lines.
            pmOrderFillType.FromNumeric(5)
        Catch ex As ArgumentOutOfRangeException
            Console.WriteLine("FromNumeric(5): ArgumentOutOfRangeException")
        End Try
        Console.WriteLine(pmData.CFG_ROUNDEDQTY_CURRENCYAMOUNT & " defaults to " & CInt(pmData.CFG_ROUNDEDQTY_CURRENCYAMOUNT_DEFAULT_VALUE))
        Dim bar As New pmData.PriceBarRecord(1, #1/2/2026#, 10, 12, 9, 11, 500, 0)
        ' MarginSettingsRecord is built with its parameterless constructor, so
        ' EquitiesMarginPercent prints whatever value the record starts with.
        Console.WriteLine("PriceBarRecord close: " & bar.closePrice & ", new MarginSettingsRecord: " & New pmData.MarginSettingsRecord().EquitiesMarginPercent)
    End Sub

End Module
