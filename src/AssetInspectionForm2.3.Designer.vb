Partial Class AssetInspectionForm2
    Inherits RALBETRA.ufrmTabOne

End Class
