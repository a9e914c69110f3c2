''' <summary>
''' Builds a dictionary that maps POS key codes to their labels looked up in _LANGDATA and exposes
''' it through RS once the constructor finishes. Each key reads the language entry of the same name,
''' except DEL, which reads REMOVE0. The labels are captured when the instance is built, so callers
''' read RS after construction instead of querying _LANGDATA for each key.
''' </summary>
Public Class GetPosKeyInfo

    Public RS

    Sub New()
        Dim KeyInfo As New Dictionary(Of String, Object)
        KeyInfo("ADD_SPC_GOOD_N") = _LANGDATA("ADD_SPC_GOOD_N")
        KeyInfo("ADD_SPC_GOOD_Y") = _LANGDATA("ADD_SPC_GOOD_Y")
        KeyInfo("BECOME_DOCKET") = _LANGDATA("BECOME_DOCKET")
        KeyInfo("CHECK_ACCOUNTS") = _LANGDATA("CHECK_ACCOUNTS")
        KeyInfo("CHECK_PRICE") = _LANGDATA("CHECK_PRICE")
        KeyInfo("CHG_OM_RANK") = _LANGDATA("CHG_OM_RANK")
        KeyInfo("DAYCHECKOUT") = _LANGDATA("DAYCHECKOUT")
        KeyInfo("DEL_DOCKET") = _LANGDATA("DEL_DOCKET")
        KeyInfo("DISCOUNT_INPUT") = _LANGDATA("DISCOUNT_INPUT")
        KeyInfo("RETURN_GOODS") = _LANGDATA("RETURN_GOODS")
        KeyInfo("SET_INVOICE") = _LANGDATA("SET_INVOICE")
        KeyInfo("SET_MEMBER") = _LANGDATA("SET_MEMBER")
        KeyInfo("SET_OM_NSN") = _LANGDATA("SET_OM_NSN")
        KeyInfo("SHOPING_DISCOUNT") = _LANGDATA("SHOPING_DISCOUNT")
        KeyInfo("ENTER") = _LANGDATA("ENTER")
        KeyInfo("CLEAN") = _LANGDATA("CLEAN")
        KeyInfo("BACKSPACE") = _LANGDATA("BACKSPACE")
        KeyInfo("MONEYCHECKOUT") = _LANGDATA("MONEYCHECKOUT")
        KeyInfo("EXITPOS") = _LANGDATA("EXITPOS")
        KeyInfo("DEL") = _LANGDATA("REMOVE0")
        KeyInfo("ALL_DISCOUNT") = _LANGDATA("ALL_DISCOUNT")
        RS = KeyInfo
    End Sub
End Class
