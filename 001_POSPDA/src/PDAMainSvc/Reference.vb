Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAMainSvc
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class FileTransferSerializable
        Inherits Object
        
        ''' <summary>
        ''' The array is held by reference, so the getter hands out this same array and changes made
        ''' through it alter this object's contents.
        ''' </summary>
        Private fileContentsField() As Byte
        
        Private fileHashField As String
        
        Private fileLocField As String
        
        Private fileNameField As String
        
        ''' <summary>
        ''' This is not worked out from FileContents: a 1024-byte array with FileSize never set
        ''' still reports 0.
        ''' </summary>
        Private fileSizeField As Long
        
        ''' <summary>
        ''' Defaults to False, so an object that is never set reports no error.
        ''' </summary>
        Private hasErrorField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property FileContents() As Byte()
            Get
                Return Me.fileContentsField
            End Get
            Set
                ' Stores the caller's array itself, without copying it, and accepts Nothing as it
                ' is.
                Me.fileContentsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileHash() As String
            Get
                Return Me.fileHashField
            End Get
            Set
                Me.fileHashField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileLoc() As String
            Get
                Return Me.fileLocField
            End Get
            Set
                Me.fileLocField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileSize() As Long
            Get
                Return Me.fileSizeField
            End Get
            Set
                Me.fileSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasError() As Boolean
            Get
                Return Me.hasErrorField
            End Get
            Set
                Me.hasErrorField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Enum LoginResult
        
        '''<remarks/>
        NOT_LOGGED_IN = 0
        
        '''<remarks/>
        OK = 1
        
        '''<remarks/>
        FAILED = 2
        
        '''<remarks/>
        ACCESSLEVELFAILED = 3
        
        '''<remarks/>
        ALREADYLOGINFAILED = 4
        
        '''<remarks/>
        LOCKOUT = 5
    End Enum
End Namespace
