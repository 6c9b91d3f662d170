' Defines the XML-serialized messages for the total-report and date-time calls, plus the
' event-args classes that hand asynchronous results back to callers. A report_total request
' carries credentials, a taxpayer id and an optional date range. Its reply nests
' report_totalResponse, then ReportTotalResult, then an array of ReportTotal rows beside an error
' text, while the date-time reply nests datetimeResponse around DateResult. Wrapper messages and
' inner result types use two different XML namespaces, so moving a type between them changes the
' qualified names the serializer reads and writes. Each CompletedEventArgs class keeps the raw
' results array and exposes its first element as a typed Result.
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace utilities
    ''' <summary>
    ''' One row of the total report. Both members are nillable, so a nil element and a missing one
    ''' both deserialize to Nothing, and callers cannot tell the two apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportTotal

        ''' <summary>
        ''' Kept as text although the element is typed as XML integer, so a total of 12 arrives as
        ''' the string "12" and any arithmetic needs an explicit parse by the caller.
        ''' </summary>
        Private totalField As String

        Private taxpayer_idField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=True)>  _
        Public Property total() As String
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Outcome of a total report. The rows and an error text travel side by side and both are
    ''' nillable, so a caller should test each for Nothing rather than infer one from the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportTotalResult

        ''' <summary>
        ''' Serialized as one result wrapper element holding a ReportTotal element per row. A nil
        ''' wrapper gives Nothing, while a wrapper with no children gives an empty array, so an
        ''' absent report and an empty report are distinct cases.
        ''' </summary>
        Private resultField() As ReportTotal

        Private errorField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=True)>  _
        Public Property result() As ReportTotal()
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response envelope for the total report; its only content is the nested ReportTotalResult,
    ''' which is Nothing when the reply carries a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_totalResponse

        Private report_totalResultField As ReportTotalResult

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property report_totalResult() As ReportTotalResult
            Get
                Return Me.report_totalResultField
            End Get
            Set
                Me.report_totalResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request message for the total report. Credentials and taxpayer id are plain strings, and
    ''' each optional date bound is paired with a Specified flag that decides whether it is sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_total

        ''' <summary>
        ''' username and password lack IsNullable, so when either is Nothing the serializer leaves
        ''' its element out entirely, whereas a Nothing taxpayer_id is written as an explicit nil
        ''' element.
        ''' </summary>
        Private usernameField As String

        Private passwordField As String

        Private taxpayer_idField As String

        ''' <summary>
        ''' The serializer writes date_from only when date_fromSpecified is True, so assigning a
        ''' date while the flag is still False sends no lower bound at all. With the flag True and
        ''' the value Nothing, a nil element is written because the element is nillable.
        ''' </summary>
        Private date_fromField As System.Nullable(Of System.DateTime)

        ''' <summary>
        ''' Excluded from the XML itself and read by the serializer through its name pairing with
        ''' date_from; on deserialization it is set True when the element is present in the message.
        ''' </summary>
        Private date_fromFieldSpecified As Boolean

        ''' <summary>
        ''' Same pairing as date_from: date_toSpecified must be set to True or the upper bound is
        ''' dropped from the request.
        ''' </summary>
        Private date_toField As System.Nullable(Of System.DateTime)

        Private date_toFieldSpecified As Boolean

        '''<remarks/>
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property date_from() As System.Nullable(Of System.DateTime)
            Get
                Return Me.date_fromField
            End Get
            Set
                Me.date_fromField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property date_fromSpecified() As Boolean
            Get
                Return Me.date_fromFieldSpecified
            End Get
            Set
                Me.date_fromFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property date_to() As System.Nullable(Of System.DateTime)
            Get
                Return Me.date_toField
            End Get
            Set
                Me.date_toField = value
            End Set
        End Property

        '''<remarks/>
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

    ''' <summary>
    ''' Response envelope for the date-time call, wrapping a single DateResult that may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class datetimeResponse

        Private datetimeResultField As DateResult

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property datetimeResult() As DateResult
            Get
                Return Me.datetimeResultField
            End Get
            Set
                Me.datetimeResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The date-time reply keeps its timestamp as text, so no parsing or time-zone conversion
    ''' happens during deserialization. An error text travels alongside it, and either may be
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class DateResult

        Private errorField As String

        Private datetimeField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
        Public Property datetime() As String
            Get
                Return Me.datetimeField
            End Get
            Set
                Me.datetimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Passed to datetimeCompletedEventHandler, whose signature takes this type. The base class
    ''' holds the error, the cancellation flag and the caller state, and this class adds the
    ''' response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class datetimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results of the call; only element 0, the deserialized response, is ever read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can construct the arguments. The results array
        ''' reference is stored as given, with no length check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As datetimeResponse
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. Callers should therefore check
                ' Error and Cancelled before reading Result; the cast below runs only on success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),datetimeResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same shape as datetimeCompletedEventArgs, typed for the report_uuid reply. Reading Result
    ''' after a failed or cancelled call throws rather than returning Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class report_uuidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As report_uuidResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),report_uuidResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the total report. Result gives the report_totalResponse envelope, and the
    ''' rows are reached through report_totalResult.result, where each level may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class report_totalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As report_totalResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),report_totalResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the get_xml reply. The cast of element 0 fails with InvalidCastException if
    ''' the results array holds another type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class get_xmlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As get_xmlResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_xmlResponse)
            End Get
        End Property
    End Class
End Namespace
