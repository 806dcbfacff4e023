Imports System.Runtime.CompilerServices

Namespace PDAGeneralLibrary
Public Module SystemExtensions

#Region "ArrayList extensions"

    ''' <summary>
    ''' Wrap an array list into an IEnumerable(Of <T>)
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="source"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()> Public Iterator Function ToEnumerable(Of T)(ByVal source As System.Collections.ArrayList) _
        As IEnumerable(Of T)
        ' Each element is cast to T as it is enumerated, so an element of another type throws only
        ' when iteration reaches it, not when this is called.
        For Each item As T In source
            Yield item
        Next item
    End Function

    ''' <summary>
    ''' Wrap an array list into an IQueryable(Of <T>)
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="source"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()> Public Function ToQueryable(Of T)(ByVal source As System.Collections.ArrayList) _
        As IQueryable(Of T)
        'Start with the IENumerable version of the extension
        Dim query = source.ToEnumerable(Of T)()
        'Convert it to i Queryable and return it
        Return query.AsQueryable()
    End Function

#End Region

End Module
End Namespace
