' Builds a printable bill report for one stored transaction. It fetches header, detail, payment
' and store XML through helper calls on one opened connection, then fills a CyvoLorPrint report's
' labels, row bindings, footers, terms text and watermark. The caller sets the transaction
' properties first, because CreatePrint reads the store code, date, series, number and type from
' the backing fields. Detail rows are loaded into a DataSet, their net amounts are recomputed, and
' the table is padded with blank rows that end in an overall-discount row before binding. A step
' flag tracks progress so the rethrown error shows how far the build got, and the connection is
' closed on every exit path.
#Region " Imports "

Imports System
Imports System.Xml
Imports System.Data
Imports System.Collections
Imports System.Data.Common
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports Fennoren.Web.Help
Imports Fennoren.Web.Util4BillPrint

Imports System.IO
#End Region

#Region " Class CyvoLor "


''' <summary>
''' Bill printer for the CyvoLor layout. The caller sets the transaction properties before calling
''' CreatePrint.
''' </summary>
Public Class CyvoLor

    Implements Shopaid.Interfaces.IBillPrint

#Region " Variables and declarations "

    ''' <summary>
    ''' Backing fields for the IBillPrint properties. CreatePrint reads store code, date, series and
    ''' number to find the bill, and reads type to pick the watermark.
    ''' </summary>
    Private Print_StoreCode As Integer
    Private Print_TerminalNumber As Integer
    Private Print_TransactionDate As Date
    Private Print_TransactionNumber As Integer
    Private Print_TransactionSeries As String
    Private Print_Type As String
    Private Print_FilePath As String
    Private Print_Mode As String

    Private Print_ImagePath As String

#End Region

    ''' <summary>
    ''' Builds and returns a CyvoLorPrint report for the bill identified by store, date, series and
    ''' number. Any failure is rethrown as an ApplicationException carrying the step flag.
    ''' </summary>
    Public Function CreatePrint() As Object Implements Shopaid.Interfaces.IBillPrint.CreatePrint
        Dim drTempRow As DataRow
        Dim drTempNewRow As DataRow
        Dim dblLineDiscounts As Double
        Dim AddNewRow As DataRow
        Dim StoreNode As XmlNode = Nothing
        Dim loopRowCount As Integer
        Dim PaymentNode As XmlNode

        Dim BillHeaderNode As XmlNode = Nothing
        Dim connection As DbConnection = Nothing
        Dim objParameters As Hashtable = Nothing

        Dim strSql4Store As String = ""
        Dim flag As String = ""

        Dim xdHeader As XmlDocument = Nothing
        Dim xdDetail As XmlDocument = Nothing
        Dim xdStores As XmlDocument = Nothing
        Dim strSql4Header As String
        Dim strSql4Detail As String
        Dim strSql4Payment As String = ""
        Dim dsDetails As DataSet = Nothing
        Dim SR As StringReader = Nothing
        Dim xdPayment As XmlDocument = Nothing
        Dim Precision As String = ""
        Dim report As CyvoLorPrint = Nothing


        Dim rowloop As Integer = 0
        ' Size of the row block that the item table is padded to.
        Dim intBreakRowCount As Integer = 14
        Dim intMaxRowCount As Integer = 35

        strSql4Store = ""
        strSql4Header = ""
        strSql4Detail = ""
        Precision = ""

        Try
            objParameters = New Hashtable
            ' Each stage sets flag before it runs, and the Catch appends the last value set. For
            ' example, a store node without a StoreName attribute fails while flag is "6".
            flag = "1"
            connection = Helper.GetConnection

            ' Opened only when the helper hands back a closed connection. The Finally block closes
            ' it in either case.
            If connection.State <> ConnectionState.Open Then
                connection.Open()
            End If
            Trace.Write("Connection Open")

            ' One Hashtable carries the bill key to all three helper calls, so its key names must
            ' match what those helpers read.
            objParameters.Add("BDate", Print_TransactionDate)
            objParameters.Add("BSeries", Print_TransactionSeries)
            objParameters.Add("BNumber", Print_TransactionNumber)
            objParameters.Add("SCode", Print_StoreCode)

            strSql4Header = BillPrintHelper.GetBillCopyHeader4Print(connection, objParameters, 2)
            strSql4Detail = BillPrintHelper.GetBillCopyDetail4Print(connection, objParameters, 2)
            strSql4Payment = BillPrintHelper.GetBillCopyPaymentXML(connection, objParameters, 2)

            Precision = Helper.GetPrecision4Reports()


            flag = "2"
            ' A helper result without the "<BillInfo>" marker is treated as error text and
            ' rethrown with the procedure name, so the message says which call failed.
            If strSql4Header.Contains("<BillInfo>") Then
                xdHeader = New XmlDocument
                ' With no resolver, LoadXml does not fetch external DTDs or entities named in the
                ' returned text.
                xdHeader.XmlResolver = Nothing
                xdHeader.LoadXml(strSql4Header)
            Else
                Throw New ApplicationException(strSql4Header & " - ssp_BillCopyHeader4Print")
            End If
            Trace.Write("Header")

            If strSql4Detail.Contains("<BillInfo>") Then
                xdDetail = New XmlDocument
                xdDetail.XmlResolver = Nothing
                xdDetail.LoadXml(strSql4Detail)
            Else
                Throw New ApplicationException(strSql4Detail & " - ssp_BillCopyDetail4Print")
            End If
            Trace.Write("Detail")
            ' An Integer is never Nothing, so every store code, zero included, is looked up; a store
            ' that is not there comes back as the procedure's error text.
            If Not IsNothing(Print_StoreCode) Then
                strSql4Store = BillPrintHelper.GetResult4StoredProcedure("ssp_GetStoreDetails4PrintOut", Print_StoreCode)


                If strSql4Store.Contains("<StoreDetails>") Then

                    xdStores = New XmlDocument
                    xdStores.XmlResolver = Nothing
                    xdStores.LoadXml(strSql4Store)

                Else
                    Throw New ApplicationException(strSql4Store & " - " & "ssp_GetStoreDetails4PrintOut")
                End If


            End If

            ' The payment text has no marker check. Text that is not well formed makes LoadXml
            ' throw, and the error is reported under flag "2".
            xdPayment = New XmlDocument
            xdPayment.XmlResolver = Nothing
            xdPayment.LoadXml(strSql4Payment)


            flag = "4"

            ' The "//" paths search the whole document. If a node is absent, SelectSingleNode
            ' returns Nothing and the first attribute read below throws, reported under flag "6".
            StoreNode = xdStores.DocumentElement.SelectSingleNode("//StoreDetails/Store")

            BillHeaderNode = xdHeader.DocumentElement.SelectSingleNode("//BillInfo/BillHeader")

            Trace.Write("BillHeaderNode")

            ' The detail XML is parsed a second time, now into a DataSet whose table is inferred
            ' from the elements. Tables(0) and the "Product." binding paths both rely on that
            ' inferred table.
            SR = New StringReader(strSql4Detail)
            dsDetails = New DataSet("Product")


            dsDetails.ReadXml(SR)

            Trace.Write("StringReader")

            flag = "6"

            ' Empty address parts are skipped, but separators belong to the part before them.
            ' Address1 "12 Main St" with an empty Address2 gives "12 Main St," with no line break,
            ' so Address3 continues on the same line. Any absent attribute makes Attributes(name)
            ' return Nothing and throws.
            Dim sbStoreAddress As New StringBuilder
            sbStoreAddress.Append(StoreNode.Attributes("StoreName").Value & vbNewLine)
            If Not (StoreNode.Attributes("Address1").Value = "") Then
                sbStoreAddress.Append(StoreNode.Attributes("Address1").Value & ",")
            End If
            If Not (StoreNode.Attributes("Address2").Value = "") Then
                sbStoreAddress.Append(StoreNode.Attributes("Address2").Value & "," & vbNewLine)
            End If

            If Not (StoreNode.Attributes("Address3").Value = "") Then
                sbStoreAddress.Append(StoreNode.Attributes("Address3").Value & vbNewLine)
            End If

            ' If CityName and Pincode are both non-empty, they print as "City - Pin.". Otherwise
            ' only the city is printed, so an empty city with a pincode leaves a lone ".".
            If (StoreNode.Attributes("CityName").Value <> "") And (StoreNode.Attributes("Pincode").Value) <> "" Then
                sbStoreAddress.Append(StoreNode.Attributes("CityName").Value & " - " & StoreNode.Attributes("Pincode").Value & "." & vbNewLine)
            Else
                sbStoreAddress.Append(StoreNode.Attributes("CityName").Value & "." & vbNewLine)
            End If
            If Not (StoreNode.Attributes("LandLine").Value = "") Then
                sbStoreAddress.Append("T " & StoreNode.Attributes("LandLine").Value & vbNewLine)
            End If
            If Not (StoreNode.Attributes("Fax").Value = "") Then
                sbStoreAddress.Append("F " & StoreNode.Attributes("Fax").Value)
            End If

            report = New CyvoLorPrint

            report.lblStore.Text = sbStoreAddress.ToString
            report.lblCustomer.Text = BillHeaderNode.Attributes("CustomerName").Value
            ' Series and number are joined with no separator. Series "A" and number 123 give
            ' "A123".
            report.lblInvoiceNo.Text = Print_TransactionSeries & Print_TransactionNumber.ToString
            ' When SalesmanName is empty, the label falls back to SalesManDetails with its
            ' "Salesman Details : " prefix removed.
            If BillHeaderNode.Attributes("SalesmanName").Value = "" Then
                report.lblSalesman.Text = BillHeaderNode.Attributes("SalesManDetails").Value.Replace("Salesman Details : ", "")
            Else
                report.lblSalesman.Text = BillHeaderNode.Attributes("SalesmanName").Value
            End If


            report.lblBillTime.Text = BillHeaderNode.Attributes("BillDate").Value & " " & BillHeaderNode.Attributes("BillTime").Value

            dblLineDiscounts = 0

            'Modify the discount amount
            Dim intItemCount As Integer = dsDetails.Tables(0).Rows.Count
            ' Sums the line discounts into dblLineDiscounts for the overall-discount line. Each net
            ' amount is recomputed as quantity * price - line discount, stored as a two-decimal
            ' string. For example, 2 x 150 with a discount of 30 gives "270.00".
            For Each drTempRow In dsDetails.Tables(0).Rows
                ' CDbl throws on a missing or non-numeric value, so every detail row needs
                ' PDiscountAmt, Quantity and Price.
                dblLineDiscounts = dblLineDiscounts + CDbl(drTempRow("PDiscountAmt"))
                drTempRow("TransactionAmount") = ((CDbl(drTempRow("Quantity")) * CDbl(drTempRow("Price")) - CDbl(drTempRow("PDiscountAmt")))).ToString("0.00")
            Next


            ' Pads the item table to a 14-row block and puts the overall-discount line in the last
            ' padded row. The number of padding rows is 14 - (items Mod 14) - 1. For example, 20
            ' items give 20 Mod 14 = 6, so 7 rows are added and the table ends at 27 rows. With 5
            ' items, 8 rows are added. With 13 items no row is padded, so the line is added alone.
            If intBreakRowCount > (intItemCount Mod intBreakRowCount) + 1 Then
                For loopRowCount = 1 To intBreakRowCount - (intItemCount Mod intBreakRowCount) - 1
                    drTempNewRow = dsDetails.Tables(0).NewRow
                    ' Only the last padded row gets text. The rows before it stay blank and serve
                    ' as filler lines in the item table.
                    If loopRowCount = intBreakRowCount - (intItemCount Mod intBreakRowCount) - 1 Then
                        drTempNewRow("BatchDescription") = "Overall Discount"
                        ' The overall discount is the header total minus the summed line
                        ' discounts. A header DiscountAmount of 100 with 30 in lines gives
                        ' "70.00". The percentage goes through CDbl and back to text, so "5.00"
                        ' shows as "5%".
                        drTempNewRow("PDiscountPer") = CDbl(BillHeaderNode.Attributes("DiscountPercentage").Value).ToString & "%"
                        drTempNewRow("TransactionAmount") = (CDbl(BillHeaderNode.Attributes("DiscountAmount").Value) - dblLineDiscounts).ToString("0.00")
                    End If
                    dsDetails.Tables(0).Rows.Add(drTempNewRow)
                Next
            Else
                AddNewRow = dsDetails.Tables(0).NewRow
                AddNewRow("BatchDescription") = "Overall Discount"
                AddNewRow("PDiscountPer") = CDbl(BillHeaderNode.Attributes("DiscountPercentage").Value).ToString & "%"
                AddNewRow("TransactionAmount") = (CDbl(BillHeaderNode.Attributes("DiscountAmount").Value) - dblLineDiscounts).ToString("0.00")
                dsDetails.Tables(0).Rows.Add(AddNewRow)
            End If

            ' Precision is passed as the format string for the serial, price, discount-percent and
            ' net cells. Item code, description and quantity are bound without a format.
            report.DataSource = dsDetails
            report.DataMember = "Product"

            report.cellItemCode.DataBindings.Add("Text", dsDetails, "Product.AlternateProductCodes")
            report.cellDescription.DataBindings.Add("Text", dsDetails, "Product.ProductName")
            report.cellSerialNo.DataBindings.Add("Text", dsDetails, "Product.BatchDescription", Precision)
            report.cellQty.DataBindings.Add("Text", dsDetails, "Product.Quantity")
            report.cellUnitPrice.DataBindings.Add("Text", dsDetails, "Product.Price", Precision)
            report.cellDisPer.DataBindings.Add("Text", dsDetails, "Product.PDiscountPer", Precision)
            report.cellNetPrice.DataBindings.Add("Text", dsDetails, "Product.TransactionAmount", Precision)


            ' Currency and total come straight from the store and header attributes as text, with
            ' no formatting.
            report.lblCurrency.Text = StoreNode.Attributes("ShortDescription").Value

            report.lblTotalAmt.Text = BillHeaderNode.Attributes("BillAmount").Value

            report.lblFooter1.Text = Helper.GetOptionValue4ParamKey("BillHeaderFooter1", Print_StoreCode, connection, Nothing)
            report.lblFooter2.Text = Helper.GetOptionValue4ParamKey("BillHeaderFooter2", Print_StoreCode, connection, Nothing)
            ' A footer option that comes back empty hides its label instead of leaving a blank
            ' line.
            If report.lblFooter1.Text = "" Then
                report.lblFooter1.Visible = False
            End If
            If report.lblFooter2.Text = "" Then
                report.lblFooter2.Visible = False
            End If
            ' The store-specific terms file is tried first: store 12 maps to Terms/12.rtf, then
            ' the shared Terms.rtf. If neither exists, lblTerms keeps its designed content.
            ' MapPath needs HttpContext.Current, so this only works inside a web request.
            If File.Exists(System.Web.HttpContext.Current.Server.MapPath("/shopaid/billpages/bills/Terms/" & Print_StoreCode & ".rtf")) Then
                report.lblTerms.LoadFile(System.Web.HttpContext.Current.Server.MapPath("/shopaid/billpages/bills/Terms/" & Print_StoreCode & ".rtf"))
            ElseIf File.Exists(System.Web.HttpContext.Current.Server.MapPath("/shopaid/billpages/bills/Terms/" & "Terms.rtf")) Then
                report.lblTerms.LoadFile(System.Web.HttpContext.Current.Server.MapPath("/shopaid/billpages/bills/Terms/" & "Terms.rtf"))
            End If

            Dim sbPaymentModes As New StringBuilder
            Dim bZeroCrossCheck As Boolean = True
            ' Only entries whose IsDiscount is "0" are listed. Credit-card entries add ModeType
            ' and ModeReference in brackets. Each entry ends with ", ", for example "Cash : 500,
            ' ".
            For Each PaymentNode In xdPayment.DocumentElement.SelectNodes("//PaymentDetails/Payments")
                If PaymentNode.Attributes("IsDiscount").Value.ToString = "0" Then
                    If PaymentNode.Attributes("PaymentMode").Value = "CreditCard" Then
                        sbPaymentModes.Append(PaymentNode.Attributes("PaymentMode").Value & "(" & PaymentNode.Attributes("ModeType").Value & " : " & PaymentNode.Attributes("ModeReference").Value & ") : " & PaymentNode.Attributes("Amount").Value & ", ")
                    Else
                        sbPaymentModes.Append(PaymentNode.Attributes("PaymentMode").Value & " : " & PaymentNode.Attributes("Amount").Value & ", ")
                    End If
                End If
            Next
            ' Both attributes are checked before use so that a missing one gives a named error
            ' rather than a null reference from the CDbl below.
            If BillHeaderNode.Attributes("AmountTendered") Is Nothing Then
                Throw New ApplicationException("Field AmountTendered was not received")
            End If
            If BillHeaderNode.Attributes("BalancePaid") Is Nothing Then
                Throw New ApplicationException("Field BalancePaid was not received")
            End If
            ' When something was tendered, the received and balance parts close the line with no
            ' trailing comma. For example: "Cash : 500, Amount Received : 500, Balance : 0".
            If Not CDbl(BillHeaderNode.Attributes("AmountTendered").Value) = 0 Then
                sbPaymentModes.Append("Amount Received : " & BillHeaderNode.Attributes("AmountTendered").Value & ", ")
                sbPaymentModes.Append("Balance : " & BillHeaderNode.Attributes("BalancePaid").Value)
                report.lblPaymentModes.Text = sbPaymentModes.ToString
            Else
                ' Nothing was tendered, so the trailing ", " left by the last payment entry is cut
                ' off. With no payment entries the line is empty.
                report.lblPaymentModes.Text = Left(sbPaymentModes.ToString, Math.Max(sbPaymentModes.ToString.Length - 2, 0))
            End If
            ' A BillCopy uses BillHeaderMessage1 as the watermark. A BillCancel uses WaterMarkText
            ' only when ShowWaterMark is 1. AndAlso means ShowWaterMark is looked up only for
            ' cancellations, and every other type gets an empty watermark.
            If Print_Type = "BillCopy" Then
                report.Watermark.Text = Helper.GetOptionValue4ParamKey("BillHeaderMessage1", Print_StoreCode, connection, Nothing)
            ElseIf Print_Type = "BillCancel" AndAlso Helper.GetOptionValue4ParamKey("ShowWaterMark", Print_StoreCode, connection, Nothing) = 1 Then
                report.Watermark.Text = Helper.GetOptionValue4ParamKey("WaterMarkText", Print_StoreCode, connection, Nothing)
            Else
                report.Watermark.Text = ""
            End If

            report.Watermark.TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
            ' Scales the watermark font to the text length so longer text gets a smaller font. For
            ' example, 10 characters give size 100. An empty text, or none where the option is not
            ' set, divides by 1 instead of 0.
            report.Watermark.Font = New System.Drawing.Font(report.Watermark.Font.FontFamily, 1000 / IIf(Len(report.Watermark.Text) = 0, 1, Len(report.Watermark.Text)))
            ' Light gray, partly transparent and drawn behind the content, so the bill rows stay
            ' readable over the diagonal text.
            report.Watermark.ForeColor = System.Drawing.Color.LightGray
            report.Watermark.TextTransparency = 130
            report.Watermark.ShowBehind = True
            report.Watermark.PageRange = ""
        Catch ex As Exception
            ' Every exception, including the ApplicationExceptions thrown above, is rewrapped with
            ' Helper's detailed message and the last step flag.
            Throw New ApplicationException(Helper.FormatErrorMessage(ex, ErrorMsgFormat.Detailed) & "   " & flag)
        Finally
            ' The Finally block runs after the rethrow too, so the connection is closed on failure
            ' as well. The null check covers a failure inside GetConnection.
            If Not connection Is Nothing Then
                connection.Close()
            End If
        End Try

        ' Reached only on success. The report goes back as Object to match the IBillPrint
        ' signature.
        Return report
    End Function

    ''' <summary>
    ''' Sent as SCode, used for the store lookup, used as the key for every option lookup, and used
    ''' as the terms file name.
    ''' </summary>
    Public Property StoreCode() As Integer Implements Shopaid.Interfaces.IBillPrint.StoreCode
        Get
            Return (Print_StoreCode)
        End Get
        Set(ByVal Value As Integer)
            Print_StoreCode = Value
        End Set
    End Property

    Public Property TerminalNumber() As Integer Implements Shopaid.Interfaces.IBillPrint.TerminalNumber
        Get
            Return (Print_TerminalNumber)
        End Get
        Set(ByVal Value As Integer)
            Print_TerminalNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent to the helpers as BDate to identify the bill.
    ''' </summary>
    Public Property TransactionDate() As Date Implements Shopaid.Interfaces.IBillPrint.TransactionDate
        Get
            Return (Print_TransactionDate)
        End Get
        Set(ByVal Value As Date)
            Print_TransactionDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent as BNumber and printed after the series in the invoice label.
    ''' </summary>
    Public Property TransactionNumber() As Integer Implements Shopaid.Interfaces.IBillPrint.TransactionNumber
        Get
            Return (Print_TransactionNumber)
        End Get
        Set(ByVal Value As Integer)
            Print_TransactionNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent as BSeries and used as the invoice-number prefix.
    ''' </summary>
    Public Property TransactionSeries() As String Implements Shopaid.Interfaces.IBillPrint.TransactionSeries
        Get
            Return (Print_TransactionSeries)
        End Get
        Set(ByVal Value As String)
            Print_TransactionSeries = Value
        End Set
    End Property
    ''' <summary>
    ''' Compared against "BillCopy" and "BillCancel" to choose the watermark text.
    ''' </summary>
    Public Property Type() As String Implements Shopaid.Interfaces.IBillPrint.Type
        Get
            Return (Print_Type)
        End Get
        Set(ByVal Value As String)
            Print_Type = Value
        End Set
    End Property

    Public Property FilePath() As String Implements Shopaid.Interfaces.IBillPrint.FilePath
        Get
            Return (Print_FilePath)
        End Get
        Set(ByVal Value As String)
            Print_FilePath = Value
        End Set
    End Property

    Public Property Mode() As String Implements Shopaid.Interfaces.IBillPrint.Mode
        Get
            Return (Print_Mode)
        End Get
        Set(ByVal Value As String)
            Print_Mode = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets nothing. Every field keeps its type's default until the caller assigns the properties.
    ''' </summary>
    Public Sub New()

    End Sub

End Class

#End Region
