' Holds one document record read from a Newtonsoft JObject. The constructor copies camelCase keys
' such as docId and dctName into private fields once. After that, each property reads or writes
' its field with no checks and no link back to the JSON.
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class VDCT_DOCUMENTS_VO2
    Private _DOC_ID As Long
    Private _DOC_NUMBER As String
    Private _BASE_DOC_NUMBER As String
    Private _DCT_CATEGORY_ID As Long
    Private _DCS_NAME As String
    Private _DCT_NAME As String
    Private _DOC_CREATED_BY As String
    Private _DOC_NOTES As String

    Public Sub New(ByVal o As JObject)
        ' Keys read without a presence check must exist with numeric content. A missing docId or
        ' dctCategoryId makes the JToken-to-Long conversion throw, while a missing string key only
        ' leaves its field Nothing.
        _DOC_ID = CType(o("docId"), Long)
        _DOC_NUMBER = CType(o("docNumber"), String)
        ' baseDocNumber and docNotes are optional: when the key is absent the indexer returns
        ' Nothing, and the field keeps its default of Nothing.
        If Not (o("baseDocNumber") Is Nothing) Then
            _BASE_DOC_NUMBER = CType(o("baseDocNumber"), String)
        End If
        _DCT_CATEGORY_ID = CType(o("dctCategoryId"), Long)
        _DCS_NAME = CType(o("dcsName"), String)
        _DCT_NAME = CType(o("dctName"), String)
        _DOC_CREATED_BY = CType(o("docCreatedBy"), String)
        If Not (o("docNotes") Is Nothing) Then
            _DOC_NOTES = CType(o("docNotes"), String)
        End If
    End Sub


    Property DOC_ID() As Long
        Get
            Return _DOC_ID
        End Get
        Set(ByVal value As Long)
            _DOC_ID = value
        End Set
    End Property

    Property DOC_NUMBER() As String
        Get
            Return _DOC_NUMBER
        End Get
        Set(ByVal value As String)
            _DOC_NUMBER = value
        End Set
    End Property

    Property BASE_DOC_NUMBER() As String
        Get
            Return _BASE_DOC_NUMBER
        End Get
        Set(ByVal value As String)
            _BASE_DOC_NUMBER = value
        End Set
    End Property

    Property DCT_CATEGORY_ID() As Long
        Get
            Return _DCT_CATEGORY_ID
        End Get
        Set(ByVal value As Long)
            _DCT_CATEGORY_ID = value
        End Set
    End Property

    Property DCS_NAME() As String
        Get
            Return _DCS_NAME
        End Get
        Set(ByVal value As String)
            _DCS_NAME = value
        End Set
    End Property

    Property DCT_NAME() As String
        Get
            Return _DCT_NAME
        End Get
        Set(ByVal value As String)
            _DCT_NAME = value
        End Set
    End Property

    Property DOC_CREATED_BY() As String
        Get
            Return _DOC_CREATED_BY
        End Get
        Set(ByVal value As String)
            _DOC_CREATED_BY = value
        End Set
    End Property

    Property DOC_NOTES() As String
        Get
            Return _DOC_NOTES
        End Get
        Set(ByVal value As String)
            _DOC_NOTES = value
        End Set
    End Property
End Class
