' The plug-in's own string table. The code hides these strings from a reader: each fragment returns
' only its placeholder, "FragmentN", and nothing here holds or decodes their text.
Namespace App.Text
Friend NotInheritable Class StringTable

    Public Shared Function GetFragment12() As String
        Return "Fragment12"
    End Function

    Public Shared Function GetFragment17() As String
        Return "Fragment17"
    End Function

    Public Shared Function GetFragment18() As String
        Return "Fragment18"
    End Function

    Public Shared Function GetFragment22() As String
        Return "Fragment22"
    End Function

    Public Shared Function GetFragment32() As String
        Return "Fragment32"
    End Function

    Public Shared Function GetFragment33() As String
        Return "Fragment33"
    End Function

    Public Shared Function GetFragment34() As String
        Return "Fragment34"
    End Function

    Public Shared Function GetFragment35() As String
        Return "Fragment35"
    End Function

    Public Shared Function GetFragment47() As String
        Return "Fragment47"
    End Function

    Public Shared Function GetFragment49() As String
        Return "Fragment49"
    End Function

    Public Shared Function GetFragment51() As String
        Return "Fragment51"
    End Function

    Public Shared Function GetFragment54() As String
        Return "Fragment54"
    End Function

    Public Shared Function GetFragment75() As String
        Return "Fragment75"
    End Function

    Public Shared Function GetFragment76() As String
        Return "Fragment76"
    End Function

    Public Shared Function GetFragment77() As String
        Return "Fragment77"
    End Function

    Public Shared Function GetFragment78() As String
        Return "Fragment78"
    End Function

    Public Shared Function GetFragment79() As String
        Return "Fragment79"
    End Function

    Public Shared Function GetFragment80() As String
        Return "Fragment80"
    End Function

    Public Shared Function GetFragment81() As String
        Return "Fragment81"
    End Function

    Public Shared Function GetFragment82() As String
        Return "Fragment82"
    End Function

    Public Shared Function GetFragment83() As String
        Return "Fragment83"
    End Function

    Public Shared Function GetFragment84() As String
        Return "Fragment84"
    End Function

    Public Shared Function GetFragment85() As String
        Return "Fragment85"
    End Function

    Public Shared Function GetFragment86() As String
        Return "Fragment86"
    End Function

    Public Shared Function GetFragment87() As String
        Return "Fragment87"
    End Function

    Public Shared Function GetFragment88() As String
        Return "Fragment88"
    End Function

    Public Shared Function GetFragment89() As String
        Return "Fragment89"
    End Function

    Public Shared Function GetFragment90() As String
        Return "Fragment90"
    End Function

    Public Shared Function GetFragment91() As String
        Return "Fragment91"
    End Function

    Public Shared Function GetFragment92() As String
        Return "Fragment92"
    End Function

    Public Shared Function GetFragment93() As String
        Return "Fragment93"
    End Function

    Public Shared Function GetFragment94() As String
        Return "Fragment94"
    End Function

    Public Shared Function GetFragment95() As String
        Return "Fragment95"
    End Function

    Public Shared Function GetFragment96() As String
        Return "Fragment96"
    End Function

    Public Shared Function GetFragment97() As String
        Return "Fragment97"
    End Function

    Public Shared Function GetFragment98() As String
        Return "Fragment98"
    End Function

    Public Shared Function GetFragment99() As String
        Return "Fragment99"
    End Function

    Public Shared Function GetFragment100() As String
        Return "Fragment100"
    End Function

    Public Shared Function GetFragment101() As String
        Return "Fragment101"
    End Function

    Public Shared Function GetFragment102() As String
        Return "Fragment102"
    End Function

    Public Shared Function GetFragment103() As String
        Return "Fragment103"
    End Function

    Public Shared Function GetFragment104() As String
        Return "Fragment104"
    End Function

    Public Shared Function GetFragment105() As String
        Return "Fragment105"
    End Function

    Public Shared Function GetFragment106() As String
        Return "Fragment106"
    End Function

    Public Shared Function GetFragment107() As String
        Return "Fragment107"
    End Function

    Public Shared Function GetFragment108() As String
        Return "Fragment108"
    End Function

    Public Shared Function GetFragment109() As String
        Return "Fragment109"
    End Function

    Public Shared Function GetFragment110() As String
        Return "Fragment110"
    End Function

    Public Shared Function GetFragment111() As String
        Return "Fragment111"
    End Function

    Public Shared Function GetFragment112() As String
        Return "Fragment112"
    End Function

    Public Shared Function GetFragment113() As String
        Return "Fragment113"
    End Function

    Public Shared Function GetFragment114() As String
        Return "Fragment114"
    End Function

    Public Shared Function GetFragment115() As String
        Return "Fragment115"
    End Function

    Public Shared Function GetFragment116() As String
        Return "Fragment116"
    End Function

    Public Shared Function GetFragment117() As String
        Return "Fragment117"
    End Function

    Public Shared Function GetFragment118() As String
        Return "Fragment118"
    End Function

    Public Shared Function GetFragment119() As String
        Return "Fragment119"
    End Function

    Public Shared Function GetFragment120() As String
        Return "Fragment120"
    End Function

    Public Shared Function GetFragment121() As String
        Return "Fragment121"
    End Function

    Public Shared Function GetFragment122() As String
        Return "Fragment122"
    End Function

    Public Shared Function GetFragment123() As String
        Return "Fragment123"
    End Function

    Public Shared Function GetFragment124() As String
        Return "Fragment124"
    End Function

    Public Shared Function GetFragment125() As String
        Return "Fragment125"
    End Function

    Public Shared Function GetFragment126() As String
        Return "Fragment126"
    End Function

    Public Shared Function GetFragment127() As String
        Return "Fragment127"
    End Function

    Public Shared Function GetFragment128() As String
        Return "Fragment128"
    End Function

    Public Shared Function GetFragment129() As String
        Return "Fragment129"
    End Function

    Public Shared Function GetFragment130() As String
        Return "Fragment130"
    End Function

    Public Shared Function GetFragment131() As String
        Return "Fragment131"
    End Function

    Public Shared Function GetFragment132() As String
        Return "Fragment132"
    End Function

    Public Shared Function GetFragment133() As String
        Return "Fragment133"
    End Function

    Public Shared Function GetFragment134() As String
        Return "Fragment134"
    End Function

    Public Shared Function GetFragment135() As String
        Return "Fragment135"
    End Function

    Public Shared Function GetFragment136() As String
        Return "Fragment136"
    End Function

    Public Shared Function GetFragment137() As String
        Return "Fragment137"
    End Function

    Public Shared Function GetFragment138() As String
        Return "Fragment138"
    End Function

    Public Shared Function GetFragment139() As String
        Return "Fragment139"
    End Function

    Public Shared Function GetFragment140() As String
        Return "Fragment140"
    End Function

    Public Shared Function GetFragment141() As String
        Return "Fragment141"
    End Function

    Public Shared Function GetFragment142() As String
        Return "Fragment142"
    End Function

    Public Shared Function GetFragment143() As String
        Return "Fragment143"
    End Function

    Public Shared Function GetFragment144() As String
        Return "Fragment144"
    End Function

    Public Shared Function GetFragment145() As String
        Return "Fragment145"
    End Function

    Public Shared Function GetFragment146() As String
        Return "Fragment146"
    End Function

    Public Shared Function GetFragment147() As String
        Return "Fragment147"
    End Function

    Public Shared Function GetFragment148() As String
        Return "Fragment148"
    End Function

    Public Shared Function GetFragment149() As String
        Return "Fragment149"
    End Function

    Public Shared Function GetFragment150() As String
        Return "Fragment150"
    End Function

    Public Shared Function GetFragment151() As String
        Return "Fragment151"
    End Function

    Public Shared Function GetFragment152() As String
        Return "Fragment152"
    End Function

    Public Shared Function GetFragment153() As String
        Return "Fragment153"
    End Function

End Class
End Namespace
