' Data contracts that DataContractJsonSerializer fills from the API's JSON replies. Each reply
' type holds its content under a data member, either one item or a list, and member names match
' the JSON keys because no DataMember sets a Name. Site_class is shared by the single-site,
' site-list, top and trending replies. Keys absent from a reply leave strings as Nothing and
' counts as 0.
#Region "Категорії"
Namespace MyJSON.Categories
    ''' <summary>
    ''' A list of categories, each with its slug, name and count.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Friend Class Category_data
        <Runtime.Serialization.DataMember()> Friend data As System.Collections.Generic.List(Of Category_class)
    End Class

    <Runtime.Serialization.DataContract()> Friend Class Category_class
        <Runtime.Serialization.DataMember()> Friend slug As String
        <Runtime.Serialization.DataMember()> Friend name As String
        ''' <summary>
        ''' Counts are UInteger, so a negative number in the reply cannot be read into them.
        ''' </summary>
        <Runtime.Serialization.DataMember()> Friend count As UInteger
    End Class
End Namespace

#End Region

Namespace MyJSON
#Region "Сайти"
#Region "Сайт"
    ''' <summary>
    ''' One site. Form2 shows its fields and writes views, clicks and screenshot back into the same
    ''' instance after loading the detail reply.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Public Class Site_class
        <Runtime.Serialization.DataMember()> Friend slug As String
        <Runtime.Serialization.DataMember()> Friend name As String
        <Runtime.Serialization.DataMember()> Friend link As String
        <Runtime.Serialization.DataMember()> Friend tagline As String
        <Runtime.Serialization.DataMember()> Friend category As String
        <Runtime.Serialization.DataMember()> Friend url As String
        <Runtime.Serialization.DataMember()> Friend screenshot As String
        <Runtime.Serialization.DataMember()> Friend views As UInteger
        <Runtime.Serialization.DataMember()> Friend clicks As UInteger
    End Class

    ''' <summary>
    ''' Reply for a single site, which Form2 reads to refresh its figures.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Public Class Site_data
        <Runtime.Serialization.DataMember()> Friend data As Site_class
    End Class
#End Region

#Region "Сайти"
    ''' <summary>
    ''' A list of sites with the total count in meta and the self and next references in links.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Public Class Sites_class
        <Runtime.Serialization.DataMember()> Friend data As System.Collections.Generic.List(Of Site_class)
        <Runtime.Serialization.DataMember()> Friend meta As Meta_class
        <Runtime.Serialization.DataMember()> Friend links As Links_class
    End Class

    <Runtime.Serialization.DataContract()> Public Class Meta_class
        <Runtime.Serialization.DataMember()> Friend total As UInteger
    End Class

    <Runtime.Serialization.DataContract()> Public Class Links_class
        <Runtime.Serialization.DataMember()> Friend self As String
        ''' <summary>
        ''' Bracketed because Next is a Visual Basic keyword; it still maps to the JSON key "next".
        ''' </summary>
        <Runtime.Serialization.DataMember()> Friend [next] As String
    End Class
#End Region

#End Region
End Namespace

Namespace MyJSON.Tags
#Region "Теги"
    ''' <summary>
    ''' A list of tags shaped like categories, plus a link for each tag.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Friend Class Tags_data
        <Runtime.Serialization.DataMember()> Friend data As System.Collections.Generic.List(Of Tag_class)
    End Class

    <Runtime.Serialization.DataContract()> Friend Class Tag_class
        <Runtime.Serialization.DataMember()> Friend slug As String
        <Runtime.Serialization.DataMember()> Friend name As String
        <Runtime.Serialization.DataMember()> Friend count As UInteger
        <Runtime.Serialization.DataMember()> Friend link As String
    End Class
#End Region

End Namespace

Namespace MyJSON.Top
#Region "Топ"
    ''' <summary>
    ''' Top and trending replies reuse Site_class for their entries.
    ''' </summary>
    <Runtime.Serialization.DataContract()> Friend Class Top_data
        <Runtime.Serialization.DataMember()> Friend data As System.Collections.Generic.List(Of Site_class)
    End Class
#End Region

End Namespace

Namespace MyJSON.Trending
#Region "Трендові"
    <Runtime.Serialization.DataContract()> Friend Class Trending_data
        <Runtime.Serialization.DataMember()> Friend data As System.Collections.Generic.List(Of Site_class)
    End Class
#End Region
End Namespace
