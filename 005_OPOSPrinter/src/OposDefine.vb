' Shared definitions for a receipt printing program. It holds value structures that keep every
' receipt field as text, the XML element and attribute names for those fields, numeric result
' codes, UnifiedPOS printer escape sequences and a device state scale. typReceiptDataType is the
' root record; it nests one structure per receipt section plus an array of article records.
' Everything here is a constant or a plain type, so the module keeps no state and needs no setup.
Option Strict Off
Option Explicit On 

Module OposDefine
#Region " XML define "
	
	' XML form definition
	Public Structure typCashiersInfoDataType
		Dim strCashiersNameTitle As String
		Dim strCashiersName As String
	End Structure
	
	Public Structure typChangeFoundDataType
		Dim strChangeFoundTitle As String
		Dim strChangeFound As String
	End Structure
	
	Public Structure typDepositedAmountDataType
		Dim strDepositedAmountTitle As String
		Dim strDepositedAmount As String
	End Structure
	
	Public Structure typGrandTotalDataType
		Dim strGrandTotalTitle As String
		Dim strGrandTotal As String
	End Structure
	
	''' <summary>
	''' Assigning a typReceiptDataType copies its nested section structures, since they are value
	''' types. The typArticle array is a reference, so a copy and its source share the same article
	''' elements.
	''' </summary>
	Public Structure typReceiptDataType
		Dim strCompanyName As String
		Dim strHQsAddress As String
		''' <summary>
		''' Declared without bounds, so it is Nothing in a new value and must be ReDim'd before any
		''' element is set or counted.
		''' </summary>
		Dim typArticle() As typArticleDataType
		Dim typGrandTotal As typGrandTotalDataType
		Dim typRoundingValue As typRoundingValueDataType
		Dim typSalesTotal As typSalesTotalDataType
		Dim typDepositedAmount As typDepositedAmountDataType
		Dim typChangeFound As typChangeFoundDataType
		Dim typTaxCalcData As typTaxCalcDataType
		Dim typReceiptInfo As typReceiptInfoDataType
		Dim typCashiersName As typCashiersInfoDataType
		Dim strStoresAddress As String
	End Structure
	
	Public Structure typReceiptInfoDataType
		Dim strDateTime As String
		Dim strPosID As String
		Dim strReceiptNumberTitle As String
		Dim strReceiptNumber As String
	End Structure
	
	Public Structure typRoundingValueDataType
		Dim strRoundingValueTitle As String
		Dim strRoundingValue As String
	End Structure
	
	Public Structure typSalesTotalDataType
		Dim strSalesTotalTitle As String
		Dim strSalesTotal As String
	End Structure
	
	''' <summary>
	''' The four title strings are captions. The four arrays are sized independently, so nothing
	''' here keeps their lengths equal; they must be sized together if rows are to line up by index.
	''' </summary>
	Public Structure typTaxCalcDataType
		Dim strTaxRateTitle As String
		Dim strTaxOutTitle As String
		Dim strTaxTitle As String
		Dim strTaxInTitle As String
		Dim strTaxRate() As String
		Dim strTaxOut() As String
		Dim strTax() As String
		Dim strTaxIn() As String
	End Structure
	
	''' <summary>
	''' An article holds arrays, not single values, for pieces, unit price and subtotal. Like the
	''' tax arrays, they start unbounded and are sized separately.
	''' </summary>
	Public Structure typArticleDataType
		Dim strArticleName As String
		Dim strArticleNumber As String
		Dim strPieces() As String
		Dim strUnitPrice() As String
		Dim strSubTotal() As String
	End Structure
	
	' XML tag define
	Public Const XML_ELEM_COMPANY_NAME As String = "CompanyName"
	Public Const XML_ELEM_HQS_ADDRESS As String = "HQAdress"
	Public Const XML_ELEM_SALES_ITEM As String = "SalesItem"
	Public Const XML_ELEM_ITEM As String = "Item"
	''' <summary>
	''' Each XML_CNT_ constant is 2, the number of attribute-name constants declared right after it:
	''' name and articleCode here, title and value for the others.
	''' </summary>
	Public Const XML_CNT_ITEM_ATTR As Integer = 2
	Public Const XML_ATTR_ITEM_NAME As String = "name"
	Public Const XML_ATTR_ITEM_CODE As String = "articleCode"
	Public Const XML_ELEM_ITEM_PRICE As String = "PriceData"
	Public Const XML_ELEM_ITEM_PRICE_PIECES As String = "Piece"
	Public Const XML_ELEM_ITEM_PRICE_UNITPRICE As String = "UnitPrice"
	Public Const XML_ELEM_ITEM_PRICE_SUBTOTAL As String = "SubTotal"
	Public Const XML_ELEM_GRAND_TOTAL As String = "GrandTotal"
	Public Const XML_CNT_GRAND_TOTAL_ATTR As Integer = 2
	Public Const XML_ATTR_GRAND_TOTAL_TITLE As String = "title"
	Public Const XML_ATTR_GRAND_TOTAL_VALUE As String = "value"
	Public Const XML_ELEM_ROUNDING_VALUE As String = "RoundingValue"
	Public Const XML_CNT_ROUNDING_VALUE_ATTR As Integer = 2
	Public Const XML_ATTR_ROUNDING_VALUE_TITLE As String = "title"
	Public Const XML_ATTR_ROUNDING_VALUE_VALUE As String = "value"
	Public Const XML_ELEM_SALES_TOTAL As String = "SalesTotal"
	Public Const XML_CNT_SALES_TOTAL_ATTR As Integer = 2
	Public Const XML_ATTR_SALES_TOTAL_TITLE As String = "title"
	Public Const XML_ATTR_SALES_TOTAL_VALUE As String = "value"
	Public Const XML_ELEM_DEPOSIT_AMOUNT As String = "DepositAmount"
	Public Const XML_CNT_DEPOSIT_AMOUNT_ATTR As Integer = 2
	Public Const XML_ATTR_DEPOSIT_AMOUNT_TITLE As String = "title"
	Public Const XML_ATTR_DEPOSIT_AMOUNT_VALUE As String = "value"
	Public Const XML_ELEM_CHANGE_FOUND As String = "ChangeFound"
	Public Const XML_CNT_CHANGE_FOUND_ATTR As Integer = 2
	Public Const XML_ATTR_CHANGE_FOUND_TITLE As String = "title"
	Public Const XML_ATTR_CHANGE_FOUND_VALUE As String = "value"
	Public Const XML_ELEM_TAX As String = "Tax"
	Public Const XML_ELEM_TITLE_RATE As String = "TitleTaxRate"
	Public Const XML_ELEM_TITLE_TAX_NET As String = "TitleNetOfTax"
	Public Const XML_ELEM_TITLE_TAX_PRICE As String = "TitleTaxPrice"
	Public Const XML_ELEM_TITLE_TAX_INCLUDED As String = "TitleTaxIncluded"
	Public Const XML_ELEM_TAX_DATA As String = "TaxData"
	Public Const XML_ELEM_TAX_DATA_RATE As String = "Rate"
	Public Const XML_ELEM_TAX_DATA_NETOF As String = "NetOf"
	Public Const XML_ELEM_TAX_DATA_PRICE As String = "TaxPrice"
	Public Const XML_ELEM_TAX_DATA_TOTAL As String = "Total"
	Public Const XML_ELEM_DATE_TIME As String = "DateTime"
	Public Const XML_ELEM_POS_ID As String = "PosID"
	Public Const XML_ELEM_RECEIPT_NO As String = "ReceiptNo"
	Public Const XML_CNT_RECEIPT_NO_ATTR As Integer = 2
	Public Const XML_ATTR_RECEIPT_NO_TITLE As String = "title"
	Public Const XML_ATTR_RECEIPT_NO_VALUE As String = "value"
	Public Const XML_ELEM_CASHIERS_NAME As String = "CashiersName"
	Public Const XML_CNT_CASHIERS_NAME_ATTR As Integer = 2
	Public Const XML_ATTR_CASHIERS_NAME_TITLE As String = "title"
	Public Const XML_ATTR_CASHIERS_NAME_VALUE As String = "value"
	Public Const XML_ELEM_STORE_ADDRESS As String = "StoreAddress"
#End Region

#Region " Return define "
	
	''' <summary>
	''' Zero means success. Failure codes are grouped in hundreds by area: 100s for arguments, 150s
	''' for receipt, 200s for registry, 300s for printer sense, 400 for printer status, 500s for XML
	''' and 600s for CHG data.
	''' </summary>
	Public Const OPOSPRN_SUCCESS As Integer = 0
	
	''' <summary>
	''' Within a group the NG codes come first and the EXCEPTION code follows them, as with 200 and
	''' 201 before 202. Group 400 has only an NG code.
	''' </summary>
	Public Const OPOSPRN_ERR_ARGS_CNT_NG As Integer = 100
	Public Const OPOSPRN_ERR_ARGS_FILE_NOEXIST As Integer = 101
	Public Const OPOSPRN_ERR_ARGS_EXCEPTION As Integer = 102
	Public Const OPOSPRN_ERR_RECEIPT_NG As Integer = 150
	Public Const OPOSPRN_ERR_RECEIPT_EXCEPTION As Integer = 151
	Public Const OPOSPRN_ERR_REG_OPEN_NG As Integer = 200
	Public Const OPOSPRN_ERR_REG_READ_NG As Integer = 201
	Public Const OPOSPRN_ERR_REG_EXCEPTION As Integer = 202
	Public Const OPOSPRN_ERR_PRN_SENSE_NG As Integer = 300
	Public Const OPOSPRN_ERR_PRN_EXCEPTION As Integer = 301
	Public Const OPOSPRN_ERR_PRN_STATUS_NG As Integer = 400
	Public Const OPOSPRN_ERR_XML_READ_NG As Integer = 500
	Public Const OPOSPRN_ERR_XML_EXCEPTION As Integer = 501
	Public Const OPOSPRN_ERR_CHG_DATA_NG As Integer = 600
	Public Const OPOSPRN_ERR_CHG_EXCEPTION As Integer = 601
	
	Public Const OPOSPRN_RESULT_OFFSET As Integer = 10000
	
#End Region

#Region " Printout define "
	
	''' <summary>
	''' In UnifiedPOS printer escape sequences, ESC|1C selects normal character size and ESC|2C
	''' selects double-wide characters. The company name and total price therefore print wider than
	''' the other lines.
	''' </summary>
	Public Const PRN_COMPANY_NAME_FONT As String = Chr(27) & "|2C"
	Public Const PRN_COMPANY_NAME_ALIGN As String = ""
	Public Const PRN_HQSADDRESS_FONT As String = Chr(27) & "|1C"
	Public Const PRN_ARTICLE_FONT As String = Chr(27) & "|1C"
	Public Const PRN_OTHER_TITLE_FONT As String = Chr(27) & "|1C"
	Public Const PRN_TOTAL_PRICE_FONT As String = Chr(27) & "|2C"
	Public Const PRN_TAX_FONT As String = Chr(27) & "|1C"
	Public Const PRN_ROUND_VALUE_FONT As String = Chr(27) & "|1C"
	''' <summary>
	''' ESC|P requests a full paper cut.
	''' </summary>
	Public Const PRN_PAPER_CUT As String = Chr(27) & "|P"
	
#End Region

#Region " Internal status define "
	''' <summary>
	''' The values rise in OPOS device order (opened, claimed, enabled, then sending data), so a
	''' larger value marks a later step.
	''' </summary>
	Public Const OPOSPRN_STATUS_NONE As Integer = 0
	Public Const OPOSPRN_STATUS_OPEN As Integer = 1
	Public Const OPOSPRN_STATUS_CLAIM As Integer = 2
	Public Const OPOSPRN_STATUS_ENABLED As Integer = 3
	Public Const OPOSPRN_STATUS_SENDDATA As Integer = 4
#End Region

End Module
