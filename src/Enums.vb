''' <summary>
''' Declares enumerations. Only OrderType, OrderStatus and TransactionType give explicit numbers, so
''' the rest count up from 0 in order, and reordering their members changes their values.
''' </summary>
Public Enum OrderType
    Buy = 0
    ''' <summary>
    ''' ALIS shares Buy's value and SATIS shares Sell's, so either name parses to the same value and
    ''' comparisons cannot tell the two apart.
    ''' </summary>
    ALIS = 0
    Sell = 1
    SATIS = 1
End Enum

Public Enum OrderCode
    Accept
    Pending
    Offline
    Reject
    TimeOut
    DbError
    BuyClose
    SellClose
    TradeClose
    LimitExceeded
End Enum

Public Enum Direction
    Gelen
    Giden
End Enum

Public Enum PanelType
    ANLIKFIYATLAR
    PARITELER
    SPOTFIYAT
    GUNLERE
    GRAFIK
    MESSENGER
    CLIENTS
    GRUPLAR
    URUNLER
    ISLEMLER
    BAKIYELER
    POZISYON
    PANO
    FXTV
    OPENORDERS
    MUSTERILER
End Enum

Public Enum SoundType
    Ok
    NewMessage
    [Error]
    NewOrder
End Enum

Namespace UI
    Public Enum OrderStatus
        Bekliyor = 0
        Tamamlandı = 1
        Reddedildi = 2
        ZamanAsimi = 3
    End Enum

    Public Enum TransactionType
        EMIR = 0
        YEREL = 1
        TAHSILAT = 2
    End Enum
End Namespace
