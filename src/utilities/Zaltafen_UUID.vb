' Models the XML shapes of the UUID report exchange: the report_uuid request, the
' report_uuidResponse wrapper the service returns, and the result and row types inside that
' wrapper. A reply is read as report_uuidResponse, whose report_uuidResult holds an array of
' ReportUUID rows plus an error string. The row and result types map to a second XML namespace,
' while the request and the wrapper share the service's own namespace. The classes only carry
' data; UtilitiesSOAP.report_uuid sends a report_uuid and casts the decoded reply to
' report_uuidResponse.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace utilities
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class report_uuidResponse
        
        Private report_uuidResultField As ReportUUIDResult
        
        ''' <summary>
        ''' Nothing here means the reply's result element was nil or missing, so check it before
        ''' reading invoices or error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_uuidResult() As ReportUUIDResult
            Get
                Return Me.report_uuidResultField
            End Get
            Set
                Me.report_uuidResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class ReportUUID
        
        Private dateField As System.Nullable(Of Date)
        
        Private dateFieldSpecified As Boolean
        
        Private uuidField As String
        
        ''' <summary>
        ''' The brackets are needed because Date is a Visual Basic keyword; the member name, and so
        ''' the XML element name, is still date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As System.Nullable(Of Date)
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer sets this True when a row's date element was read. When it is False, the
        ''' reply had no date for that row and [date] stays Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class ReportUUIDResult
        
        Private invoicesField() As ReportUUID
        
        Private errorField As String
        
        ''' <summary>
        ''' Serialized as one wrapper element with a child per ReportUUID row. A nil or missing
        ''' wrapper decodes to Nothing and an empty wrapper to a zero-length array, so test for
        ''' Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property invoices() As ReportUUID()
            Get
                Return Me.invoicesField
            End Get
            Set
                Me.invoicesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Error is a Visual Basic keyword, hence the brackets. This string arrives alongside
        ''' invoices, and nothing in these types ties the two together, so a caller has to check
        ''' both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class report_uuid
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private date_fromField As System.Nullable(Of Date)
        
        Private date_fromFieldSpecified As Boolean
        
        Private date_toField As System.Nullable(Of Date)
        
        Private date_toFieldSpecified As Boolean
        
        ''' <summary>
        ''' username and password have no IsNullable setting, so a Nothing value drops the element
        ''' from the request. The other fields are sent as nil elements instead.
        ''' </summary>
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property date_from() As System.Nullable(Of Date)
            Get
                Return Me.date_fromField
            End Get
            Set
                Me.date_fromField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True along with date_from, or the serializer omits the start date. For
        ''' example, any date_from with this flag False sends no date_from element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property date_fromSpecified() As Boolean
            Get
                Return Me.date_fromFieldSpecified
            End Get
            Set
                Me.date_fromFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property date_to() As System.Nullable(Of Date)
            Get
                Return Me.date_toField
            End Get
            Set
                Me.date_toField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule for date_to: leaving this False while date_from is sent gives a request that
        ''' carries only a start date.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property date_toSpecified() As Boolean
            Get
                Return Me.date_toFieldSpecified
            End Get
            Set
                Me.date_toFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
