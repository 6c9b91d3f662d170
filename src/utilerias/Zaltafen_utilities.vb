Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace utilerias
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class report_totalResponse
        
        ''' <summary>
        ''' Filled by deserializing the report_total reply. It stays Nothing when the reply lacks
        ''' report_totalResult, and IsNullable also turns an xsi:nil element into Nothing, so check
        ''' it before reading result or error.
        ''' </summary>
        Private report_totalResultField As ReportTotalResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_totalResult() As ReportTotalResult
            Get
                Return Me.report_totalResultField
            End Get
            Set
                Me.report_totalResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class report_total
        
        ''' <summary>
        ''' username and password carry no IsNullable, so a Nothing value leaves their element out
        ''' of the request entirely.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' The Nullable date and its Boolean flag travel together: the flag, not HasValue, decides
        ''' whether the element is written.
        ''' </summary>
        Private date_fromField As System.Nullable(Of Date)
        
        Private date_fromFieldSpecified As Boolean
        
        Private date_toField As System.Nullable(Of Date)
        
        Private date_toFieldSpecified As Boolean
        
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
        
        ''' <summary>
        ''' With IsNullable, a Nothing taxpayer_id still goes out, as an empty element marked
        ''' xsi:nil="true", rather than being omitted like username.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter leaves date_fromSpecified unchanged, so assigning a date alone sends nothing;
        ''' set the flag to True as well. With the flag True and the value Nothing, an xsi:nil
        ''' element is written instead. On reading, the serializer sets the flag when the element is
        ''' present.
        ''' </summary>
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
        ''' XmlIgnore keeps the flag itself off the wire. The serializer pairs it with date_from by
        ''' name, so renaming either one breaks the pairing.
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
        
        ''' <summary>
        ''' Same Specified rule as date_from. Leaving both flags False sends no range at all.
        ''' </summary>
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
        ''' The two flags are independent, so one bound can go alone: date_fromSpecified True with
        ''' date_toSpecified False sends only date_from.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class ReportTotal
        
        ''' <summary>
        ''' One row of the totals report, filled as received: nothing here checks that taxpayer_id
        ''' matches the request or that total holds digits. Its elements are matched in the
        ''' apps.services.soap.core.views namespace, not the utilities namespace of the wrappers.
        ''' Elements in another namespace are skipped and leave the fields Nothing.
        ''' </summary>
        Private totalField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' xsd:integer has no upper bound, so the value is kept as a String. Integer.Parse
        ''' overflows at 2147483648 and up. A nil element arrives as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property total() As String
            Get
                ' To add totals up, parse into a type wide enough. For example, "2147483648" fails
                ' Integer.Parse but passes Long.Parse, and System.Numerics.BigInteger takes values
                ' past Long's 9223372036854775807.
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class ReportTotalResult
        
        ''' <summary>
        ''' result and error are read independently, and nothing in this class makes one exclude the
        ''' other, so read both. Each array item comes from a child element named ReportTotal, the
        ''' type name, since no XmlArrayItem names it otherwise.
        ''' </summary>
        Private resultField() As ReportTotal
        
        Private errorField As String
        
        ''' <summary>
        ''' A missing or nil wrapper gives Nothing, and an empty wrapper gives a zero-length array.
        ''' Callers need to handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property result() As ReportTotal()
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A nil or missing error element leaves Nothing, so test for Nothing rather than for an
        ''' empty string.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class DateResult
        
        ''' <summary>
        ''' The service's datetime is kept as unparsed text. A caller converting it chooses the
        ''' format and culture itself, and gets Nothing when the element is nil or missing.
        ''' </summary>
        Private errorField As String
        
        Private datetimeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property datetime() As String
            Get
                Return Me.datetimeField
            End Get
            Set
                Me.datetimeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class datetimeResponse
        
        ''' <summary>
        ''' As with report_totalResponse, a missing or nil datetimeResult leaves Nothing here.
        ''' </summary>
        Private datetimeResultField As DateResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property datetimeResult() As DateResult
            Get
                Return Me.datetimeResultField
            End Get
            Set
                Me.datetimeResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class datetimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw values handed over when the async call completes; Result reads only
        ''' element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The array is stored by reference, so later
        ''' changes to the caller's array show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps exception, cancelled and userState. Error, Cancelled and
            ' UserState expose them, and RaiseExceptionIfNecessary checks them.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As datetimeResponse
            Get
                ' This throws InvalidOperationException when cancelled and
                ' TargetInvocationException wrapping Error on failure. Check Error and Cancelled
                ' first to avoid the throw.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 is another type, and gives
                ' Nothing if element 0 is Nothing. An empty array throws IndexOutOfRangeException.
                Return CType(Me.results(0),datetimeResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class report_totalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as datetimeCompletedEventArgs, carrying the report_total reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As report_totalResponse
            Get
                ' Throws before the cast when the call failed or was cancelled, so the cast only
                ' runs on a completed call.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must hold a report_totalResponse; anything else throws
                ' InvalidCastException.
                Return CType(Me.results(0),report_totalResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class report_uuidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape again, carrying the report_uuid reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As report_uuidResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The same cast rules as the other Result properties apply, with
                ' report_uuidResponse as the target.
                Return CType(Me.results(0),report_uuidResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class get_xmlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape again, carrying the get_xml reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As get_xmlResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only after RaiseExceptionIfNecessary passes; the cast to get_xmlResponse
                ' follows the same rules as the others.
                Return CType(Me.results(0),get_xmlResponse)
            End Get
        End Property
    End Class
End Namespace
