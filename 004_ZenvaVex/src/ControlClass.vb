Partial Public Class ControlClass

    ''' <summary>
    ''' Members take implicit values, so DatasetXml is 0 and JSON is 1; because 0 is a named member,
    ''' a field of this type left at its default reads as DatasetXml rather than as an unset value.
    ''' </summary>
    Public Enum GetDataType As Integer
        DatasetXml
        JSON
    End Enum

    ''' <summary>
    ''' Every member has an explicit value from 1 to 11, so reordering these lines changes no value,
    ''' but a variable left at its default of 0 matches no member and Enum.IsDefined returns False
    ''' for it.
    ''' </summary>
    Public Enum LogoObjectControlType As Integer
        LogoObject_SetCheckTrue = 1
        LogoObject_SetCheckFalse = 2
        LogoObject_SetFirma = 3
        LogoObject_SetDonem = 4
        LogoObject_SetUser = 5
        LogoObject_SetPassword = 6
        LogoObject_GetConnection = 7
        LogoObject_SetConnection = 8
        LogoObject_NewRecord = 9
        LogoObject_RemoveRecord = 10
        ''' <summary>
        ''' A member added below this line without an initializer would take 12, one more than the
        ''' member before it.
        ''' </summary>
        LogoObject_GetStockPrice = 11
    End Enum

    ''' <summary>
    ''' Values are implicit and follow declaration order from 0, so each member's number is its
    ''' position: Girişlerin_Ortalaması is 0, FIFO_Maliyet is 3 and the last member is 17.
    ''' Inserting, removing or reordering a line shifts every later value, which changes what any
    ''' stored or exchanged integer maps to.
    ''' </summary>
    Public Enum Fiyattipi As Integer
        Girişlerin_Ortalaması
        Eldekilerin_Ortalaması
        Dönemsel_Ortalama
        FIFO_Maliyet
        LIFO_Maliyet
        Fiziksel_Maliyet
        Tarihsel_birim_fiyatlar
        Tanımlı_Alış_Fiyatı
        Tanımlı_Satış_Fiyatı
        Ortalama_Fiyat
        Son_Alış_Bu_Müşteriye
        Son_Alış_Tüm_Müşterilere
        Son_Satış_Bu_Müşteriye
        Son_Satış_Tüm_Müşterilere
        Son_Alış_Net_Bu_Müşteriye
        Son_Alış_Net_Tüm_Müşterilere
        Son_Satış_Net_Bu_Müşteriye
        ''' <summary>
        ''' As the last member this is 17; a conversion such as CType(18, Fiyattipi) still succeeds
        ''' and yields an unnamed value, since nothing in this enum rejects out-of-range integers.
        ''' </summary>
        Son_Satış_Net_Tüm_Müşterilere
    End Enum

    ''' <summary>
    ''' Values are explicit and run from -1, then 0 through 140 without gaps, so moving a member's
    ''' line does not change its value, but any new member needs a value not already used.
    ''' </summary>
    Public Enum ObjectDataObjectType As Integer
        ''' <summary>
        ''' Tanımsız is the only negative member. An enum's default is 0, so a variable of this type
        ''' that is never assigned reads as Malzeme, not Tanımsız, and code that relies on the -1
        ''' marker has to set it explicitly.
        ''' </summary>
        Tanımsız = -1
        Malzeme = 0
        Malzeme_Fişi = 1
        Alınan_Hizmet_Kartı = 2
        Satış_Sipariş = 3
        Alım_Sipariş = 4
        Alım_İndirim_Kartı = 5
        Alım_masraf_kartı = 6
        Satış_İndirim_Kartı = 7
        Satış_Masraf_Kartı = 8
        Alım_Promosyon = 9
        Satıs_Promosyon = 10
        Mal_Alım_Fiyat_Kartı = 11
        Hizmet_Alım_Fiyat_Kartı = 12
        Malzeme_Satış_Fiyatı = 13
        Hizmet_Satış_Fiyatı = 14
        Satıcı_Cari_Bağlatısı = 15
        Alım_İrsaliye = 16
        Satış_İrsaliye = 17
        Alım_Fatura = 18
        Satış_Fatura = 19
        Çek_Senet_Devir = 20
        Çek_Senet_Bordorsu = 21
        Banka_Kartı = 22
        Banka_Hesap_Kartı = 23
        Banka_Fişi = 24
        Muhasebe_Hesap_Kartı = 25
        Muhasebe_Fişi = 26
        Masraf_Merkezi = 27
        Kasa_Kartları = 28
        Kasa_İşlemleri = 29
        Cari_Kart = 30
        Cari_Fiş = 31
        Ödeme_Planı = 32
        Birim_Seti = 33
        Cari_Sevkiyat_Adresleri = 34
        Sabit_Kıymet_Kaydı = 35
        Malzeme_Farklı_Dilde_Açıklamalar = 36
        Cari_Kart_Farklı_Dil_Açıklamaları = 37
        Banka_Kartı_Farklı_Dilde_Açıklamalar = 38
        Hesap_Kartı_Farklı_Dil_Açıklamalar = 39
        Müşteri_Yabancı_Dil_Açıklamaları = 40
        Alternatifler = 41
        Malzeme_Reçetesi = 42
        Seri_Lot_Tablosu = 43
        Malzeme_Özellikleri = 44
        İş_İstasyonu_Özellikleri = 45
        İş_İstasyonu = 46
        İş_İstasyonu_Grubu = 47
        Çalışan = 48
        Çalışan_Grupları = 49
        İş_İstasyonu_Maliyetleri = 50
        Çalışan_Maliyetleri = 51
        Vardiya = 52
        Vardiya_Ataması = 53
        Ürün_Reçetesi = 54
        Operasyonlar = 55
        Rota_Tanımı = 56
        Reçete_Sabitleri = 57
        Kalite_Kontrol_Seti = 58
        Teslimat_Kodu = 59
        Grup_Kodları = 60
        Satıcı_Pozisyon_Kodları = 61
        Ödeme_Planı_Grup_Kodu = 62
        Özel_Kodlar = 63
        Yetki_Kodları = 64
        Satıcı_Cari_Bağlantısı_Satış_Yönetimi_Flagi_Açıkken = 65
        Satıcı_Rota_Baglantısı = 66
        Satıcı_Hedef_Bağlantısı = 67
        Alım_Kampanyası = 68
        Satış_Kampanya = 69
        Dağıtım_Aracı = 70
        Dağıtım_Rotası = 71
        Dağıtım_Emri = 72
        Ülke_Bilgileri = 73
        Şehir_Bilgileri = 74
        Posta_Kodu_Bilgisi = 75
        İlçe_Bilgileri = 76
        Semt = 77
        Malzeme_Sınıfı_Ataması = 78
        Standart_Maliyet_Periodları = 79
        Malzeme_Standart_Maliyeti = 80
        İş_İstasyonu_Standart_Maliyeti = 81
        Çalışan_Standart_Maliyeti = 82
        Standart_Reçete_Maliyeti = 83
        İş_istasyonu_İstisnaları = 84
        Verilen_Hizmet_Kartı = 85
        Ek_Vergi_Kartı = 86
        Ürün_Hattı = 87
        Talep_Karşılama = 88
        Fiyat_Farkı_Faturası = 89
        Proje_Kartı = 90
        Geri_Ödeme_Planları = 91
        Dağıtım_Şablonları = 92
        Stok_Yeri_Kodları = 93
        Satış_Koşulları__Fiş_Satırları = 94
        Satış_Koşulları__Fiş_Geneli = 95
        Alış_Koşulları__Fiş_Satırları = 96
        Alış_Koşulları__Fiş_Geneli_ = 97
        Talep = 98
        İhracat_Kredisi__Döviz_Exim = 99
        Serbest_Bölge_Tanımı = 100
        Gümrük_Tanımı = 101
        İthalat_Operasyon_Fişi = 102
        İhracat_Operasyon_Fişi = 103
        İhracat_İhraç_Kayıtlı_Alım_Faturaları = 104
        İhracat_İhraç_Kayıtlı_Satış_Faturaları = 105
        İhracat_Dahilde_İşleme_İzin_Belgesi = 106
        İthalat_Malzeme_Dolaşım_Fişi = 107
        İthalat_Millileştirme_Fişleri = 108
        İthalat_Dağıtım_Fişleri = 109
        Marka_Tanımları = 110
        Tanımlı_Alanlar = 111
        Tanımlı_Alan_Tanımları = 112
        Zorunlu_Alanlar = 113
        Tanımlı_Alan_Kategori_Listeleri = 114
        İş_Akış_Yönetimi__AnaKayıtlar_İş_Akış_Rol_Tanımları = 115
        İş_Akış_Yönetimi__AnaKayıtlar_İş_Akış_Kartları = 116
        Planlanan_Gerçekleşen_Kaynak_Kullanımı_Girişi = 117
        Grup_Şirketi = 118
        Teminat_Bordroları = 119
        Satınalma_Teklif_Yönetimi_Emir = 120
        Satınalma_Teklif_Yönetimi_Teklif = 121
        Satınalma_Teklif_Yönetimi_Sözleşme = 122
        Hızlı_Üretim_Fişi = 123
        Müşteriler__Teklif_Yönetimi_Kategorileri = 124
        Satış_Kategorileri = 125
        İlgili_Kişiler__Teklif_Yönetimi_Kategorileri = 126
        Banka_Kredileri = 127
        Maliyet_Dağıtım_Fişi = 128
        Malzeme_Özellik_Seti = 129
        Malzeme_Variantları = 130
        Muhasebe_Bağlantı_Kodları = 131
        Mühendislik_değişiklikleri = 132
        Malzeme_Kartı_Kalite_Kontrol_Kriteri_atamaları = 133
        Zimmet_formu__Sabit_Kıymet_İşlemleri = 134
        Satış_Teklif_Formu = 135
        Satış_Sözleşmesi = 136
        Satış_Provizyon_Dağıtım_Fişleri = 137
        Durma_nedenleri = 138
        Satış_Fırsatları = 139
        ''' <summary>
        ''' 140 is the highest value. Integers above it or below -1 still convert to this type
        ''' without an error but match no named member, so Enum.IsDefined is the way to tell them
        ''' apart from the listed kinds.
        ''' </summary>
        Satış_Faaliyetleri = 140
    End Enum

End Class
