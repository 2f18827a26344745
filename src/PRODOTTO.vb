''' <summary>
''' Article groups that frmDwld compares with PublicVar.Articolo to pick erase timeouts and the
''' padding of alphanumeric indirect codes; each value is the article's Art constant.
''' </summary>
Public Enum PRODOTTO
    business = Art3340_3342
    dalneza = Art3360
    canbera1 = Art3451
    novarese = Art3072_B
    bridetia = Art3070_B
End Enum
