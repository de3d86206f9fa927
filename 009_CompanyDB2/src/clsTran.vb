Imports FCGlobals
Imports Spacejock
Imports SJVars.clsShared

''' <summary>
''' One share transaction with its costs, dividend and reinvestment details, and its XML round trip.
''' </summary>
Public Class clsTran

    ''' <summary>
    ''' Round-tripped through the ID tag; nothing in this class assigns it except the ID setter and
    ''' CreateFromXML.
    ''' </summary>
    Private mvarID As Integer
    Private mvarAppliesToID As Integer
    Private mvarType As eTranTypes
    Private mvarEa As Double
    Private mvarQty As Integer
    ''' <summary>
    ''' Serves as the guard in ProportionalCosts, but the divisor there is mvarQty, the original
    ''' quantity, not this count. It is saved under the QtyHeld tag.
    ''' </summary>
    Private mvarQtyStillHeld As Integer
    ''' <summary>
    ''' Together with mvarDRPQty and mvarDRPEa, this is written by DataAsXML only for a DividendPaid
    ''' transaction whose flag is True. Other records carry no DRP tags, so what a reload gives
    ''' these fields depends on what cHtml's extractors return for a missing tag.
    ''' </summary>
    Private mvarDRPShares As Boolean
    Private mvarDRPQty As Integer
    Private mvarDRPEa As Double
    Private mvarBrokerage As Double
    ''' <summary>
    ''' Duty and tax are written to XML only when above zero. Duty also feeds Costs; tax does not.
    ''' </summary>
    Private mvarDuty As Double
    Private mvarTax As Double
    Private mvarDesc As String = ""
    Private mvarDate As Date
    ''' <summary>
    ''' Not written by DataAsXML or read by CreateFromXML. A reloaded object keeps whatever value it
    ''' already had: False for a new instance.
    ''' </summary>
    Private mvarOver12Months As Boolean
    Private mvarPortfolioCode As String = ""
    Private mvarBrokerCode As String = ""
    ''' <summary>
    ''' Read directly by SoldSharesCost and saved under the AvgPaid tag. Nothing in this class
    ''' computes it, so it must be set before SoldSharesCost is read for a sale.
    ''' </summary>
    Private mvarAvgPaid As Double
    Private mvarNetProfit As Double
    ''' <summary>
    ''' Like mvarOver12Months, this is held only in memory and is not part of the XML record.
    ''' </summary>
    Private mvarProgressiveCount As Integer
    ''' <summary>
    ''' All of the dividend and capital-return amounts from here down are written only when above
    ''' zero. So a stored record never contains a zero or negative value for any of them.
    ''' </summary>
    Private mvarFrankingCredit As Double
    Private mvarFrankedAmount As Double
    Private mvarUnFrankedAmount As Double
    Private mvarTotalDividendAmount As Double
    Private mvarNetDividendAmount As Double
    Private mvarDividendPerShare As Double
    Private mvarCapitalReturnValue As Double

    ''' <summary>
    ''' TranType decides whether TranValue and SoldSharesCost are nonzero.
    ''' </summary>
    Public Property TranType() As eTranTypes
        Get
            TranType = mvarType
        End Get
        Set(ByVal value As eTranTypes)
            mvarType = value
        End Set
    End Property

    ''' <summary>
    ''' Brokerage plus duty per share bought, e.g. 20 + 10 over 300 shares gives 0.10; returns 0
    ''' when none are held.
    ''' </summary>
    Public ReadOnly Property ProportionalCosts() As Double
        Get
            ' If the guard fails, the implicit return variable is never assigned, so the property
            ' returns the Double default of 0.
            If mvarQtyStillHeld > 0 Then
                ' Costs is divided by the full bought quantity rather than the quantity still
                ' held. For example, 30 in costs over 300 bought shares gives 0.10 whether 300 or
                ' 50 remain.
                ProportionalCosts = Costs / mvarQty
            End If
        End Get
    End Property

    ''' <summary>
    ''' Price per share, multiplied by Qty in TranValue. For a sale, SoldSharesCost uses AvgPaid
    ''' instead of this price.
    ''' </summary>
    Public Property Ea() As Double
        Get
            Ea = mvarEa
        End Get
        Set(ByVal value As Double)
            mvarEa = value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            ID = mvarID
        End Get
        Set(ByVal value As Integer)
            mvarID = value
        End Set
    End Property

    ''' <summary>
    ''' Qty is the multiplier in TranValue and SoldSharesCost and the divisor in ProportionalCosts,
    ''' so all three change with it.
    ''' </summary>
    Public Property Qty() As Integer
        Get
            Qty = mvarQty
        End Get
        Set(ByVal value As Integer)
            mvarQty = value
        End Set
    End Property

    Public Property QtyStillHeld() As Integer
        Get
            QtyStillHeld = mvarQtyStillHeld
        End Get
        Set(ByVal value As Integer)
            mvarQtyStillHeld = value
        End Set
    End Property

    Public Property DRPShares() As Boolean
        Get
            DRPShares = mvarDRPShares
        End Get
        Set(ByVal value As Boolean)
            mvarDRPShares = value
        End Set
    End Property

    Public Property DRPQty() As Integer
        Get
            DRPQty = mvarDRPQty
        End Get
        Set(ByVal value As Integer)
            mvarDRPQty = value
        End Set
    End Property

    Public Property DRPEa() As Double
        Get
            DRPEa = mvarDRPEa
        End Get
        Set(ByVal value As Double)
            mvarDRPEa = value
        End Set
    End Property

    Public Property ProgressiveCount() As Integer
        Get
            ProgressiveCount = mvarProgressiveCount
        End Get
        Set(ByVal value As Integer)
            mvarProgressiveCount = value
        End Set
    End Property

    Public Property Brokerage() As Double
        Get
            Brokerage = mvarBrokerage
        End Get
        Set(ByVal value As Double)
            mvarBrokerage = value
        End Set
    End Property

    Public Property Duty() As Double
        Get
            Duty = mvarDuty
        End Get
        Set(ByVal value As Double)
            mvarDuty = value
        End Set
    End Property

    Public Property Tax() As Double
        Get
            Tax = mvarTax
        End Get
        Set(ByVal value As Double)
            mvarTax = value
        End Set
    End Property

    ''' <summary>
    ''' Tax is not part of Costs.
    ''' </summary>
    Public ReadOnly Property Costs() As Double
        Get
            ' Costs is read by both ProportionalCosts and TranValue. Adding another charge here
            ' changes both results, and changes the sign of its effect on buys versus sells.
            Costs = Brokerage + Duty
        End Get
    End Property

    ''' <summary>
    ''' Costs raise the value of a buy and lower the proceeds of a sell: 100 at 2.50 with 30 in
    ''' costs gives 280 bought or 220 sold; other types give 0.
    ''' </summary>
    Public ReadOnly Property TranValue() As Double
        Get
            ' The branch is chosen on the TranType property. Any type other than buy or sell, such
            ' as DividendPaid, falls through to the zero branch.
            If TranType = eTranTypes.BuyShares Then
                TranValue = (mvarEa * mvarQty) + Costs
            ElseIf TranType = eTranTypes.SellShares Then
                TranValue = (mvarEa * mvarQty) - Costs
            Else
                TranValue = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Cost basis of the shares sold at the average price paid, e.g. 100 sold at an average of 2.00
    ''' gives 200; 0 for other types.
    ''' </summary>
    Public ReadOnly Property SoldSharesCost() As Double
        Get
            If TranType = eTranTypes.SellShares Then
                ' Uses mvarAvgPaid as stored; it is not recomputed here.
                SoldSharesCost = mvarAvgPaid * mvarQty
            Else
                SoldSharesCost = 0
            End If
        End Get
    End Property

    Public Property Desc() As String
        Get
            Desc = mvarDesc
        End Get
        Set(ByVal value As String)
            mvarDesc = value
        End Set
    End Property

    Public Property TranDate() As Date
        Get
            TranDate = mvarDate
        End Get
        Set(ByVal value As Date)
            mvarDate = value
        End Set
    End Property

    Public Property PortfolioCode() As String
        Get
            PortfolioCode = mvarPortfolioCode
        End Get
        Set(ByVal value As String)
            mvarPortfolioCode = value
        End Set
    End Property

    Public Property BrokerCode() As String
        Get
            BrokerCode = mvarBrokerCode
        End Get
        Set(ByVal value As String)
            mvarBrokerCode = value
        End Set
    End Property


    Public Property FrankingCredit() As Double
        Get
            FrankingCredit = mvarFrankingCredit
        End Get
        Set(ByVal value As Double)
            mvarFrankingCredit = value
        End Set
    End Property

    Public Property FrankedAmount() As Double
        Get
            FrankedAmount = mvarFrankedAmount
        End Get
        Set(ByVal value As Double)
            mvarFrankedAmount = value
        End Set
    End Property

    Public Property UnfrankedAmount() As Double
        Get
            UnfrankedAmount = mvarUnFrankedAmount
        End Get
        Set(ByVal value As Double)
            mvarUnFrankedAmount = value
        End Set
    End Property

    Public Property TotalDividendAmount() As Double
        Get
            TotalDividendAmount = mvarTotalDividendAmount
        End Get
        Set(ByVal value As Double)
            mvarTotalDividendAmount = value
        End Set
    End Property

    Public Property NetDividendAmount() As Double
        Get
            NetDividendAmount = mvarNetDividendAmount
        End Get
        Set(ByVal value As Double)
            mvarNetDividendAmount = value
        End Set
    End Property

    Public Property DividendPerShare() As Double
        Get
            DividendPerShare = mvarDividendPerShare
        End Get
        Set(ByVal value As Double)
            mvarDividendPerShare = value
        End Set
    End Property

    Public Property CapitalReturnValue() As Double
        Get
            CapitalReturnValue = mvarCapitalReturnValue
        End Get
        Set(ByVal value As Double)
            mvarCapitalReturnValue = value
        End Set
    End Property

    Public Property NetProfit() As Double
        Get
            NetProfit = mvarNetProfit
        End Get
        Set(ByVal value As Double)
            mvarNetProfit = value
        End Set
    End Property

    ''' <summary>
    ''' A plain stored value. Setting it after a sale has been valued changes what SoldSharesCost
    ''' reports from then on.
    ''' </summary>
    Public Property AvgPaid() As Double
        Get
            AvgPaid = mvarAvgPaid
        End Get
        Set(ByVal value As Double)
            mvarAvgPaid = value
        End Set
    End Property

    Public Property Over12Months() As Boolean
        Get
            Over12Months = mvarOver12Months
        End Get
        Set(ByVal value As Boolean)
            mvarOver12Months = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False if any field fails to parse; fields read before the failure keep their new
    ''' values.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean

        ' The result is set to False up front. Any exception then jumps to the Catch and leaves
        ' this False, because the assignment to True at the end is never reached.
        CreateFromXML = False

        Try
            ' Fields are assigned in this order, one at a time. If a later extraction throws,
            ' earlier fields already hold the new values while later ones keep their old values.
            mvarID = cHtml.ExtractInt(XMLData, "<ID>", "</ID>")
            ' Type is written with EncloseFloat but read with ExtractInt, so both must agree on
            ' its text form.
            mvarType = cHtml.ExtractInt(XMLData, "<Type>", "</Type>")
            mvarEa = cHtml.ExtractFloat(XMLData, "<Ea>", "</Ea>")
            ' The DRP price and quantity are read here, near Ea and Qty, but DataAsXML writes them
            ' last. The order does not matter because each value is found by its own tag pair.
            mvarDRPEa = cHtml.ExtractFloat(XMLData, "<DRPEa>", "</DRPEa>")
            mvarQty = cHtml.ExtractInt(XMLData, "<Qty>", "</Qty>")
            mvarDRPQty = cHtml.ExtractInt(XMLData, "<DRPQty>", "</DRPQty>")
            ' QtyStillHeld is stored under the QtyHeld tag.
            mvarQtyStillHeld = cHtml.ExtractInt(XMLData, "<QtyHeld>", "</QtyHeld>")
            mvarBrokerage = cHtml.ExtractFloat(XMLData, "<Brokerage>", "</Brokerage>")
            mvarNetProfit = cHtml.ExtractFloat(XMLData, "<NetProfit>", "</NetProfit>")
            mvarAvgPaid = cHtml.ExtractFloat(XMLData, "<AvgPaid>", "</AvgPaid>")
            mvarDuty = cHtml.ExtractFloat(XMLData, "<Duty>", "</Duty>")
            mvarTax = cHtml.ExtractFloat(XMLData, "<Tax>", "</Tax>")
            ' Desc is read as CDATA to match EncloseCData on the write side. Changing one without
            ' the other would break the round trip for descriptions.
            mvarDesc = cHtml.ExtractCData(XMLData, "<Desc>", "</Desc>")
            ' ExtractDate must accept the text that EncloseDate produces, so the two must agree on
            ' the date format.
            mvarDate = cHtml.ExtractDate(XMLData, "<Date>", "</Date>")
            ' The portfolio and broker codes are written with plain Enclose and read back between
            ' tags with no CDATA handling.
            mvarPortfolioCode = cHtml.ExtractBetweenTags(XMLData, "<PFCode>", "</PFCode>")
            mvarBrokerCode = cHtml.ExtractBetweenTags(XMLData, "<Broker>", "</Broker>")
            mvarFrankingCredit = cHtml.ExtractFloat(XMLData, "<FrankingCredit>", "</FrankingCredit>")
            mvarFrankedAmount = cHtml.ExtractFloat(XMLData, "<FrankedAmount>", "</FrankedAmount>")
            mvarUnFrankedAmount = cHtml.ExtractFloat(XMLData, "<UnfrankedAmount>", "</UnfrankedAmount>")
            mvarTotalDividendAmount = cHtml.ExtractFloat(XMLData, "<TotalDiv>", "</TotalDiv>")
            mvarNetDividendAmount = cHtml.ExtractFloat(XMLData, "<NetDiv>", "</NetDiv>")
            mvarDividendPerShare = cHtml.ExtractFloat(XMLData, "<DivPerShare>", "</DivPerShare>")
            mvarCapitalReturnValue = cHtml.ExtractFloat(XMLData, "<CapitalReturnValue>", "</CapitalReturnValue>")
            ' DRPShares is read as an integer; any nonzero value becomes True.
            mvarDRPShares = cHtml.ExtractInt(XMLData, "<DRPShares>", "</DRPShares>")
            ' Reached only when every extraction above has completed without throwing.
            CreateFromXML = True
        Catch ex As Exception
            ' The exception is logged and not rethrown. The caller learns of the failure only
            ' through the False result.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function

    ''' <summary>
    ''' Returns "" if building the text throws.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim SharesDetails As New System.Text.StringBuilder
        ' The result starts as an empty string, so an exception anywhere during the build returns
        ' "" rather than a partly built record.
        DataAsXML = ""
        Try
            ' Tab indents are cosmetic; the reader finds each value by its tags.
            SharesDetails.AppendLine("			<TRAN>")
            ' The write order differs from the read order in CreateFromXML. This is harmless
            ' because the reader looks up every value by its tags, not by position.
            SharesDetails.AppendLine("				" & cHtml.EncloseInt(mvarID, "<ID>", "</ID>"))
            ' The enum is passed to EncloseFloat here. CreateFromXML parses it back with
            ' ExtractInt, so EncloseFloat's text for a whole number must parse as an integer.
            SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarType, "<Type>", "</Type>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarEa, "<Ea>", "</Ea>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseInt(mvarQty, "<Qty>", "</Qty>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseInt(mvarQtyStillHeld, "<QtyHeld>", "</QtyHeld>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarBrokerage, "<Brokerage>", "</Brokerage>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarNetProfit, "<NetProfit>", "</NetProfit>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarAvgPaid, "<AvgPaid>", "</AvgPaid>"))

            ' Optional amounts are written only when above zero, so zero and negative values are
            ' left out of the file.
            If mvarDuty > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarDuty, "<Duty>", "</Duty>"))
            End If

            If mvarTax > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarTax, "<Tax>", "</Tax>"))
            End If

            SharesDetails.AppendLine("				" & cHtml.EncloseCData(mvarDesc, "<Desc>", "</Desc>"))
            SharesDetails.AppendLine("				" & cHtml.EncloseDate(mvarDate, "<Date>", "</Date>"))
            ' Plain Enclose is used for the codes, and they are read back with ExtractBetweenTags.
            SharesDetails.AppendLine("				" & cHtml.Enclose(mvarPortfolioCode, "<PFCode>", "</PFCode>"))
            SharesDetails.AppendLine("				" & cHtml.Enclose(mvarBrokerCode, "<Broker>", "</Broker>"))

            ' The dividend amounts follow the same above-zero rule as duty and tax. A value of
            ' exactly zero is never written.
            If mvarFrankingCredit > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarFrankingCredit, "<FrankingCredit>", "</FrankingCredit>"))
            End If

            If mvarFrankedAmount > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarFrankedAmount, "<FrankedAmount>", "</FrankedAmount>"))
            End If

            If mvarUnFrankedAmount > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarUnFrankedAmount, "<UnfrankedAmount>", "</UnfrankedAmount>"))
            End If

            If mvarTotalDividendAmount > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarTotalDividendAmount, "<TotalDiv>", "</TotalDiv>"))
            End If

            If mvarNetDividendAmount > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarNetDividendAmount, "<NetDiv>", "</NetDiv>"))
            End If

            If mvarDividendPerShare > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarDividendPerShare, "<DivPerShare>", "</DivPerShare>"))
            End If

            If mvarCapitalReturnValue > 0 Then
                SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarCapitalReturnValue, "<CapitalReturnValue>", "</CapitalReturnValue>"))
            End If

            ' Reinvestment fields are written only for dividends with DRPShares set.
            If TranType = eTranTypes.DividendPaid Then
                If mvarDRPShares = True Then
                    ' EncloseBool writes the flag, but CreateFromXML reads it with ExtractInt. The
                    ' text EncloseBool gives for True must therefore parse to a nonzero integer,
                    ' or the flag comes back False after a reload.
                    SharesDetails.AppendLine("				" & cHtml.EncloseBool(mvarDRPShares, "<DRPShares>", "</DRPShares>"))
                    ' DRPEa and DRPQty are written only inside this branch, so a False flag or a
                    ' non-dividend type drops them from the record even when they are nonzero in
                    ' memory.
                    SharesDetails.AppendLine("				" & cHtml.EncloseFloat(mvarDRPEa, "<DRPEa>", "</DRPEa>"))
                    SharesDetails.AppendLine("				" & cHtml.EncloseInt(mvarDRPQty, "<DRPQty>", "</DRPQty>"))
                End If
            End If

            ' No line break after the closing tag; the caller decides how records are joined.
            SharesDetails.Append("			</TRAN>")

            ' The result is assigned only after the closing tag has been appended, so a failure
            ' earlier in the build never returns partial text.
            DataAsXML = SharesDetails.ToString

        Catch ex As Exception
            ' The partly filled builder is discarded here, and the method returns the empty string
            ' set at the start.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try


    End Function


End Class
