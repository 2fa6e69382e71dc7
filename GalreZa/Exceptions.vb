' Defines an abstract exception base that can carry the related OutlookItem, plus one concrete
' exception derived from it.
Option Explicit On

''' <summary>
''' Custom Exception Class
''' </summary>
Public MustInherit Class eXtremeEmailsExceptionBase
    Inherits Exception

    Private _OutlookItem As OutlookItem

    Public Property OutlookItem() As OutlookItem
        Get
            Return Me._OutlookItem
        End Get
        Set(ByVal value As OutlookItem)
            Me._OutlookItem = value
        End Set
    End Property

    Public Sub New(Optional ByVal item As OutlookItem = Nothing)
        MyBase.New()

        Me.OutlookItem = item

    End Sub

End Class

Public Class InvalidStringFormatForTimeSpanException
    Inherits eXtremeEmailsExceptionBase

    ''' <summary>
    ''' Passes no item, so OutlookItem stays Nothing unless it is set later through the property.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
