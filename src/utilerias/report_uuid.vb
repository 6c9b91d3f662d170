' Carries the request fields for the UUID report call as an XML-serializable data class: two
' credentials, a taxpayer id and an optional date range. It sends nothing itself. XmlSerializer
' reads and writes the public properties, and each date is written only when its paired Specified
' flag is True, so a date and its flag have to be set together.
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
    Partial Public Class report_uuid
        
        ''' <summary>
        ''' This type sits in DLLZaltafen.utilerias, so it is distinct from
        ''' DLLZaltafen.utilities.report_uuid, though both map to the same XML type name and
        ''' namespace. UtilitiesSOAP.report_uuid accepts only the utilities type. An instance of
        ''' this one cannot be passed there and would need its fields copied across one by one.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private date_fromField As System.Nullable(Of Date)
        
        Private date_fromFieldSpecified As Boolean
        
        Private date_toField As System.Nullable(Of Date)
        
        Private date_toFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike the other properties, username and password have no IsNullable setting. A value
        ''' of Nothing therefore makes the serializer leave the element out, instead of writing an
        ''' empty nil-marked element.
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
        
        ''' <summary>
        ''' With IsNullable True, a Nothing value is still written as an empty element marked
        ''' xsi:nil, so the service sees the field as present but null.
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
        ''' XmlSerializer pairs this flag with date_from by name, and XmlIgnore keeps the flag
        ''' itself out of the XML. While the flag is False, the date element is omitted even if
        ''' date_from holds a value. Example: date_from set to a date with this flag left False
        ''' sends no date_from element at all.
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
        ''' The same rule applies to date_to, so a full range needs both flags set True.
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
