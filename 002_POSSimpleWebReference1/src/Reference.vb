' Defines the serializable message shapes for a SOAP web service. There are record classes for
' mistakes, products and orders, three request classes that wrap arrays of those records, and
' three response classes that each hold one Integer. Every type shares one XML namespace through
' XmlType. The classes have only public fields, so XmlSerializer writes each field as an element
' named after the field, in declaration order. Because the classes are Partial, other files can
' add members without editing these declarations.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class mistakeTOmistakeETTD
    
    Public mistake_ITEM As String
    
    Public term_ITEM As String
    
    Public label_ITEM As String
    
    Public definition_ITEM As String
    
    ''' <summary>
    ''' Integer is a value type, so this field is always serialized. An unset value goes out as 0
    ''' rather than being left out, as a String field holding Nothing would be.
    ''' </summary>
    Public received_ITEM As Integer
    
    Public continuation_ITEM As String
    
    Public expressions_ITEM As String
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class producstTOproductsETTD
    
    ''' <summary>
    ''' Unlike the order classes, whose id_ITEM is a String, this id is an Integer and is sent as 0
    ''' when never assigned.
    ''' </summary>
    Public id_ITEM As Integer
    
    Public SKU_ITEM As String
    
    Public description_ITEM As String
    
    ''' <summary>
    ''' price_ITEM, quantity_ITEM and taxRate_ITEM are Doubles, so each is always written. A product
    ''' built without them sends 0, which the XML cannot tell apart from a real zero.
    ''' </summary>
    Public price_ITEM As Double
    
    Public brand_ITEM As String
    
    Public category_ITEM As String
    
    Public quantity_ITEM As Double
    
    Public unit_ITEM As String
    
    Public taxRate_ITEM As Double
    
    Public supplier_ITEM As String
    
    Public images_ITEM As String
    
    Public EAN_ITEM As String
    
    Public colourTexture_ITEM As String
    
    Public keywords_ITEM As String
    
    Public status_ITEM As String
    
    Public deleted_ITEM As String
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class ordersTOordersTT
    
    Public id_ITEM As String
    
    Public client_ITEM As String
    
    ''' <summary>
    ''' Carries several product strings for one order, unlike the single product_ITEM in
    ''' ordersTOorderETT. If the array is Nothing, the element is left out of the XML entirely.
    ''' </summary>
    Public products_ITEM() As String
    
    ''' <summary>
    ''' A Date is always serialized. An order built without setting it sends Date's minimum value
    ''' instead of omitting the field.
    ''' </summary>
    Public createdDate_ITEM As Date
    
    Public groupOrderId_ITEM As Integer
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class ordersTOorderETT
    
    Public id_ITEM As String
    
    ''' <summary>
    ''' Only the single-order shape carries a store number, and as an Integer it defaults to 0 when
    ''' not set.
    ''' </summary>
    Public idStore_ITEM As Integer
    
    Public client_ITEM As String
    
    Public product_ITEM As String
    
    Public createdDate_ITEM As Date
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processMistakeRFC
    
    ''' <summary>
    ''' The whole batch of mistake records travels in one request. XmlSerializer keeps the array's
    ''' order in the XML.
    ''' </summary>
    Public mistake As POSSimple.WebReference1.mistakeTOmistakeETTD()
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processMistakeRFCResponse
    
    ''' <summary>
    ''' The response's only content is this Integer. When the element is absent, it stays 0 after
    ''' deserialization.
    ''' </summary>
    Public processMistakeRFCReturn As Integer
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processOrderRFC
    
    ''' <summary>
    ''' Order records are sent as one array, in the same way as the mistake batch above.
    ''' </summary>
    Public order As POSSimple.WebReference1.ordersTOorderETT()
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processOrderRFCResponse
    
    Public processOrderRFCReturn As Integer
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processUpdateDatabaseRFC
    
    ''' <summary>
    ''' Products and orders travel together in one request. Either array may be Nothing and is then
    ''' omitted while the other is still sent.
    ''' </summary>
    Public products As POSSimple.WebReference1.producstTOproductsETTD()
    
    Public orders As POSSimple.WebReference1.ordersTOordersTT()
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "8.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.possync.example")>  _
Partial Public Class processUpdateDatabaseRFCResponse
    
    ''' <summary>
    ''' As with the other two responses, a single Integer is all that comes back.
    ''' </summary>
    Public processUpdateDatabaseRFCReturn As Integer
End Class
