Namespace PDABase
'' <summary>
''' Contains helper functions that will attempt to convert any element into
''' its VB data type equivalent. All functions accept a variant value
''' and a default value. If the variant value is Null or DBNull or Empty,
''' then the default value is applied. If a conversion error occurs, the
''' default value is applied. Note that use of these functions avoids all
''' run-time errors resulting from incorrect conversions
''' 2004-05-13 - Added date conversion. Date value, in STring or integer format needs to be in yyyy/MM/dd format
''' </summary>
''' <remarks>Extracted from Microsoft Visual Database Tools v7</remarks>
Public Class cConversion
    '' <summary>
    ''' Same as CDate but handles null values
    ''' </summary>
    Public Shared Function CDateNull(ByVal poTarget As Object, ByVal pdtDefault As DateTime) As DateTime
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return pdtDefault
            If CStr(poTarget).Trim = "" Then Return pdtDefault
            Return CDate(poTarget)
        Catch ex As Exception
            Return pdtDefault
        End Try
    End Function

    Public Shared Function CDateNull(ByVal poTarget As Object) As DateTime
        Return CDateNull(poTarget, Nothing)
    End Function
    '' <summary>
    ''' Same as CDbl but handles null values
    ''' </summary>
    Public Shared Function CDblNull(ByVal poTarget As Object, Optional ByVal pdDefault As Double = 0) As Double
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return pdDefault
            Return CDbl(poTarget)
        Catch ex As Exception
            Return pdDefault
        End Try
    End Function
    '' <summary>
    ''' Same as CInt but handles null values
    ''' </summary>
    Public Shared Function CIntNull(ByVal poTarget As Object, Optional ByVal piDefault As Integer = 0) As Integer
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return piDefault
            If CStr(poTarget).Trim = "" Then Return piDefault
            Return CInt(poTarget)
        Catch ex As Exception
            Return piDefault
        End Try
    End Function
    '' <summary>
    ''' Same as CLng but handles null values
    ''' </summary>
    Public Shared Function CLngNull(ByVal poTarget As Object, Optional ByVal plDefault As Long = 0) As Long
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return plDefault
            If CStr(poTarget).Trim = "" Then Return plDefault
            Return CLng(poTarget)
        Catch ex As Exception
            Return plDefault
        End Try
    End Function
    '' <summary>
    ''' Same as CShort but handles null values
    ''' </summary>
    Public Shared Function CShortNull(ByVal poTarget As Object, Optional ByVal pnDefault As Short = 0) As Short
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return pnDefault
            Return CShort(poTarget)
        Catch ex As Exception
            Return pnDefault
        End Try
    End Function
    '' <summary>
    ''' Same as CSng but handles null values
    ''' </summary>
    Public Shared Function CSngNull(ByVal poTarget As Object, Optional ByVal pgDefault As Single = 0) As Single
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return pgDefault
            Return CSng(poTarget)
        Catch ex As Exception
            Return pgDefault
        End Try
    End Function
    '' <summary>
    ''' Same as CStr but handles null values
    ''' </summary>
    Public Shared Function CStrNull(ByVal poTarget As Object, Optional ByVal psDefault As String = "") As String
        Try
            If poTarget Is Nothing OrElse poTarget.Equals(DBNull.Value) Then Return psDefault
            Return CStr(poTarget)
        Catch ex As Exception
            Return psDefault
        End Try
    End Function
End Class
End Namespace
