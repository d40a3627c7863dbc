Imports System.Text.RegularExpressions

''' <summary>
''' The CyvoLor bill as the page and the report viewer show it, against the test database. Each
''' case shapes the rows it needs and puts the sample data back.
''' </summary>
Public Class BillPrintTests

    ''' <summary>
    ''' Runner.Current is created lazily and only once, so every case in this class shares one
    ''' hosted application and one database.
    ''' </summary>
    Private ReadOnly Site As Runner = Runner.Current

    ' Bill SC(number) of 9 June 2015 in the store, with items lines of one unit at 10.00 each and
    ' one cash payment; removed again after the action.
    Private Sub WithBill(ByVal number As Integer, ByVal store As Integer, ByVal items As Integer, ByVal action As Action)
        ' The three inserts run as one command, with @p0, @p1 and @p2 bound to number, store and
        ' items by Runner.Execute. generate_series(1, items) gives one line per item, with product
        ' codes T01, T02 and so on from the lpad. For items = 20 that is T01 to T20 and a bill and
        ' payment amount of 200. For items = 0 the series is empty, so the header and payment
        ' exist with no lines.
        Site.Execute("INSERT INTO bill_headers (bill_date, bill_series, bill_number, store_code, bill_time, bill_amount) VALUES ('2015-06-09', 'SC', @p0, @p1, '10:00', @p2 * 10);" &
                     "INSERT INTO bill_lines (bill_date, bill_series, bill_number, store_code, line_number, product_code, product_name, quantity, price) " &
                     "SELECT '2015-06-09', 'SC', @p0, @p1, n, 'T' || lpad(n::text, 2, '0'), 'Item ' || n, 1, 10 FROM generate_series(1, @p2) n;" &
                     "INSERT INTO payments (bill_date, bill_series, bill_number, store_code, payment_number, payment_mode, amount) VALUES ('2015-06-09', 'SC', @p0, @p1, 1, 'Cash', @p2 * 10)",
                     number, store, items)
        ' The Finally runs the delete even when an assertion inside the action fails, so a failed
        ' case leaves no extra bill for the next one.
        Try
            action()
        Finally
            Site.Execute("DELETE FROM bill_headers WHERE bill_series = 'SC' AND bill_number = @p0", number)
        End Try
    End Sub

    Private Shared Function Pages(ByVal html As String) As String()
        ' The viewer opens each page with this exact div, so splitting on it gives one element per
        ' page. Skip(1) drops the markup before the first page. Output with no page gives an empty
        ' array.
        Return html.Split(New String() {"<div class=""page"""}, StringSplitOptions.None).Skip(1).ToArray()
    End Function

    Private Shared Function DetailRows(ByVal html As String) As Integer
        ' The viewer names each band div after the band's type, so each printed Detail row counts
        ' once.
        Return Regex.Matches(html, "class=""DetailBand""").Count
    End Function

    <Fact>
    Public Sub PageShowsTheSampleBill()
        Dim html = Site.RenderPage()

        ' The ">" and "<" around a value make the whole text of one control div match it, not a
        ' fragment of a longer text. The payment line adds up: 1000.00 plus 348.05 is 1348.05, and
        ' 400.00 received less the 348.05 cash leaves the 51.95 balance.
        For Each expected In {"Marina Textiles" & vbCrLf & "12 Market Road,Second Floor,", "Anita Rao", "SC1021", "Ravi Kumar", "09-06-2015 17:42",
                              ">270.00<", ">899.00<", ">Overall Discount<", ">5%<", ">70.95<", ">INR<", ">1348.05<",
                              ">CreditCard(Visa : 4111XXXXXXXX1111) : 1000.00, Cash : 348.05, Amount Received : 400.00, Balance : 51.95<",
                              "Thank you for shopping with us", ">1 / 1<", ">DUPLICATE<"}
            Assert.Contains(expected, html)
        Next
        Assert.DoesNotContain("Loyalty", html)
    End Sub

    <Fact>
    Public Sub WatermarkFollowsTheBillType()
        ' The viewer writes the watermark div only for a non-empty watermark text. So the absence
        ' of "watermark" means no mark text was set for a plain bill.
        Assert.Contains(">DUPLICATE<", Site.Print("BillCopy", 2, 1021))
        Assert.Contains(">CANCELLED<", Site.Print("BillCancel", 2, 1021))
        Assert.DoesNotContain("watermark", Site.Print("Bill", 2, 1021))
        ' ShowWaterMark set to '0' must suppress the mark even on a cancelled bill. The Finally
        ' puts back '1' for the other cases.
        Site.Execute("UPDATE options SET option_value = '0' WHERE option_key = 'ShowWaterMark'")
        Try
            Assert.DoesNotContain("watermark", Site.Print("BillCancel", 2, 1021))
        Finally
            Site.Execute("UPDATE options SET option_value = '1' WHERE option_key = 'ShowWaterMark'")
        End Try
        ' With BillHeaderMessage1 gone, the copy must still print the bill but without a mark. The
        ' option is inserted again afterwards with store code 2.
        Site.Execute("DELETE FROM options WHERE option_key = 'BillHeaderMessage1'")
        Try
            Dim html = Site.Print("BillCopy", 2, 1021)
            Assert.Contains(">SC1021<", html)
            Assert.DoesNotContain("watermark", html)
        Finally
            Site.Execute("INSERT INTO options VALUES ('BillHeaderMessage1', 2, 'DUPLICATE')")
        End Try
    End Sub

    <Fact>
    Public Sub LongBillPrintsOnNumberedPages()
        WithBill(9001, 2, 20,
                 Sub()
                     ' Twenty single-unit items split 14 and 6. T14 must be the last row on the
                     ' first page and T15 the first row on the second, with page numbers "1 / 2"
                     ' and "2 / 2".
                     Dim printed = Pages(Site.Print("Bill", 2, 9001))
                     Assert.Equal(2, printed.Length)
                     Assert.Equal(14, DetailRows(printed(0)))
                     Assert.Contains(">T14<", printed(0))
                     Assert.Contains(">1 / 2<", printed(0))
                     Assert.Contains(">T15<", printed(1))
                     Assert.Contains(">2 / 2<", printed(1))
                 End Sub)
        ' Twenty-seven items must still fit on two pages.
        WithBill(9005, 2, 27, Sub() Assert.Equal(2, Pages(Site.Print("Bill", 2, 9005)).Length))
    End Sub

    <Fact>
    Public Sub MissingPartsAreReportedWithProcedureAndStep()
        ' Runner.Print returns the ApplicationException message in place of the report. The
        ' pattern requires the message to end with the procedure name, three spaces and the step
        ' 2. Bill 9999 is never inserted, so its header is missing.
        Assert.Matches("Bill SC9999 of store 2 .* not found - ssp_BillCopyHeader4Print   2$", Site.Print("Bill", 2, 9999))
        WithBill(9002, 2, 0,
                 Sub() Assert.Matches("^[^<]*Lines of bill SC9002 of store 2 .* not found - ssp_BillCopyDetail4Print   2$", Site.Print("Bill", 2, 9002)))
        WithBill(9003, 77, 1,
                 Sub() Assert.Matches("^[^<]*Store 77 not found - ssp_GetStoreDetails4PrintOut   2$", Site.Print("Bill", 77, 9003)))
        WithBill(9006, 0, 1,
                 Sub() Assert.Matches("^[^<]*Store 0 not found - ssp_GetStoreDetails4PrintOut   2$", Site.Print("Bill", 0, 9006)))
    End Sub

    <Theory>
    <InlineData(5, 13)>
    <InlineData(13, 14)>
    <InlineData(20, 27)>
    Public Sub ItemTableIsPaddedToTheBlockEndingInTheOverallDiscount(ByVal items As Integer, ByVal rows As Integer)
        WithBill(9004, 2, items,
                 Sub()
                     ' These cases assert the padded row counts 5 to 13, 13 to 14 and 20 to 27.
                     Dim html = Site.Print("Bill", 2, 9004)
                     Assert.Equal(rows, DetailRows(html))
                     ' The text from the last "DetailBand" up to "ReportFooterBand" is the final
                     ' Detail row. Overall Discount must sit there and not in the footer. IndexOf
                     ' gives -1 without a footer band, and Substring then throws.
                     Dim lastRow = html.Substring(html.LastIndexOf("DetailBand"))
                     Assert.Contains(">Overall Discount<", lastRow.Substring(0, lastRow.IndexOf("ReportFooterBand")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SalesmanFallsBackToDetailsAndEmptyFooterIsHidden()
        ' A blank salesman_name must fall back to salesman_details with its "Salesman Details : "
        ' prefix dropped, giving ">Suresh M<". The blank BillHeaderFooter1 must leave nothing at
        ' top:75px, while the "Goods once sold" text still prints.
        Site.Execute("UPDATE bill_headers SET salesman_name = '', salesman_details = 'Salesman Details : Suresh M' WHERE bill_number = 1021;" &
                     "UPDATE options SET option_value = '' WHERE option_key = 'BillHeaderFooter1'")
        Try
            Dim html = Site.Print("Bill", 2, 1021)
            Assert.Contains(">Suresh M<", html)
            Assert.DoesNotContain("top:75px", html)
            Assert.Contains("Goods once sold", html)
        Finally
            ' Both rows are restored to the sample values that PageShowsTheSampleBill expects.
            Site.Execute("UPDATE bill_headers SET salesman_name = 'Ravi Kumar', salesman_details = 'Salesman Details : Ravi Kumar' WHERE bill_number = 1021;" &
                         "UPDATE options SET option_value = 'Thank you for shopping with us' WHERE option_key = 'BillHeaderFooter1'")
        End Try
    End Sub

    <Fact>
    Public Sub StoreTermsComeBeforeSharedTerms()
        Dim folder = Path.Combine(Runner.Src, "billpages", "bills", "Terms")
        Directory.CreateDirectory(folder)
        Try
            ' Terms.rtf is the file shared by all stores, and 2.rtf is the one for store 2. The
            ' viewer turns the RTF into HTML, so the plain words are searched for.
            File.WriteAllText(Path.Combine(folder, "Terms.rtf"), "{\rtf1\ansi Shared terms\par}")
            File.WriteAllText(Path.Combine(folder, "2.rtf"), "{\rtf1\ansi Store terms\par}")
            Dim html = Site.Print("Bill", 2, 1021)
            Assert.Contains("Store terms", html)
            Assert.DoesNotContain("Shared terms", html)
            ' Once the store file is gone, the shared file must be used.
            File.Delete(Path.Combine(folder, "2.rtf"))
            Assert.Contains("Shared terms", Site.Print("Bill", 2, 1021))
        Finally
            File.Delete(Path.Combine(folder, "Terms.rtf"))
            ' File.Delete does not throw for a missing file, so deleting 2.rtf a second time is
            ' harmless.
            File.Delete(Path.Combine(folder, "2.rtf"))
        End Try
    End Sub

    <Fact>
    Public Sub PaymentLineWithoutTenderEndsAtTheLastPayment()
        ' With nothing tendered, the payment line must stop after the last payment, without the
        ' Amount Received and Balance parts.
        Site.Execute("UPDATE bill_headers SET amount_tendered = 0 WHERE bill_number = 1021")
        Try
            Assert.Contains(">CreditCard(Visa : 4111XXXXXXXX1111) : 1000.00, Cash : 348.05<", Site.Print("Bill", 2, 1021))
        Finally
            Site.Execute("UPDATE bill_headers SET amount_tendered = 400.00 WHERE bill_number = 1021")
        End Try
    End Sub

End Class
