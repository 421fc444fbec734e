' Plain classes whose public properties mirror the fields of paged list responses, so a
' deserializer can fill them by matching names. SearchResult, PlaylistResult, ChannelResult and
' VideoResult share kind, etag and pageInfo, and differ mainly in the element type of items. Only
' VideoResult lacks the next and previous page tokens. Data nests top-down, from a result through
' its items into detail objects, and itemCh and itemVd share the snippet class with its
' thumbnails. No class here holds logic, so any conversion or checking happens in the code that
' reads them.
Imports System.Runtime.Serialization

Public Class SearchResult
    Public Property kind As String
    Public Property etag As String
    ''' <summary>
    ''' Page tokens are kept as opaque strings, to be sent back as they are when requesting the
    ''' adjacent page.
    ''' </summary>
    Public Property nextPageToken As String
    Public Property prevPageToken As String
    Public Property pageInfo As pageInfo
    Public Property items As itemSc()
End Class

Public Class PlaylistResult
    Public Property kind As String
    Public Property etag As String
    Public Property nextPageToken As String
    Public Property prevPageToken As String
    Public Property pageInfo As pageInfo
    Public Property items As itemLs()
End Class

Public Class ChannelResult
    Public Property kind As String
    Public Property etag As String
    Public Property nextPageToken As String
    Public Property prevPageToken As String
    Public Property pageInfo As pageInfo
    Public Property items As itemCh()
End Class

Public Class VideoResult
    Public Property kind As String
    Public Property etag As String
    Public Property pageInfo As pageInfo
    Public Property items As itemVd()
End Class

Public Class pageInfo
    ''' <summary>
    ''' totalResults is the count across all pages; resultsPerPage is the size of one page.
    ''' </summary>
    Public Property totalResults As Int32
    Public Property resultsPerPage As Int32
End Class

Public Class itemSc
    Public Property kind As String
    Public Property etag As String
    ''' <summary>
    ''' In search items the id is a nested object carrying its own kind and the videoId, unlike
    ''' itemCh and itemVd, whose id is a plain string.
    ''' </summary>
    Public Property id As id
End Class

Public Class id
    Public Property kind As String
    Public Property videoId As String
End Class

Public Class itemLs
    Public Property kind As String
    Public Property etag As String
    Public Property contentDetails As contentDetailLs
End Class

Public Class contentDetailLs
    ''' <summary>
    ''' The videoId is the only field taken from playlist item details.
    ''' </summary>
    Public Property videoId As String
End Class

Public Class itemCh
    Public Property kind As String
    Public Property etag As String
    Public Property id As String
    Public Property snippet As snippet
    Public Property contentDetails As contentDetailCh
End Class

Public Class contentDetailCh
    ''' <summary>
    ''' The related playlists are held as id strings, which can be used to look up a channel's
    ''' playlists.
    ''' </summary>
    Public Property relatedPlaylists As relatedPlaylists
    Public Property googlePlusUserId As String
End Class

Public Class relatedPlaylists
    Public Property likes As String
    Public Property uploads As String
End Class


Public Class itemVd
    Public Property kind As String
    Public Property etag As String
    Public Property id As String
    Public Property snippet As snippet
    Public Property contentDetails As contentDetailVd
    Public Property statistics As statistics
End Class


Public Class snippet
    Public Property publishedAt As String
    Public Property channelId As String
    Public Property title As String
    Public Property description As String
    Public Property thumbnails As thumbnails
    Public Property channelTitle As String
    Public Property tags As String()
    Public Property categoryId As String
    Public Property liveBroadcastContent As String
    Public Property localized As localized
    Public Property defaultAudioLanguage As String
End Class

''' <summary>
''' Because of the data contract, a member added to this class without a DataMember attribute would
''' not be serialized.
''' </summary>
<DataContract>
Public Class thumbnails
    ''' <summary>
    ''' Default is a reserved word in Visual Basic, so the property takes a leading underscore and
    ''' the attribute supplies the serialized name. The data contract makes every member need one.
    ''' </summary>
    <DataMember(Name:="default")>
    Public Property _default As thumbnail
    <DataMember>
    Public Property medium As thumbnail
    <DataMember>
    Public Property high As thumbnail
    <DataMember>
    Public Property standard As thumbnail
    <DataMember>
    Public Property maxres As thumbnail
End Class

Public Class thumbnail
    Public Property url As String
End Class

Public Class localized
End Class

Public Class contentDetailVd
    ''' <summary>
    ''' Duration is kept as the raw text from the response; nothing in these classes parses it into
    ''' a time span.
    ''' </summary>
    Public Property duration As String
    Public Property dimension As String
    Public Property definition As String
    Public Property caption As String
    ''' <summary>
    ''' This is the only Boolean among the detail fields; the others stay strings.
    ''' </summary>
    Public Property licensedContent As Boolean
End Class

Public Class statistics
    ''' <summary>
    ''' All counts are strings rather than numbers, so callers must parse them (for example with
    ''' Long.Parse) before doing arithmetic.
    ''' </summary>
    Public Property viewCount As String
    Public Property likeCount As String
    Public Property dislikeCount As String
    Public Property favoriteCount As String
    Public Property commentCount As String
End Class
