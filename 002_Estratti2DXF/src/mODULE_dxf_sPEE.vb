''' <summary>
''' Holds DXF text as CRLF-joined group-code and value lines: a header opening the ENTITIES section,
''' a footer ending it and the file, and templates for a closed POLYLINE and one VERTEX. Each
''' template is also split into lines, which needs its string initialized first.
''' </summary>
Module mODULE_dxf_sPEE
    Dim Polilinea As String
    Dim Intestazione As String = "  0" + vbCrLf + "SECTION" + vbCrLf + "  2" + vbCrLf + "ENTITIES" + vbCrLf
    Dim Fine As String = "  0" + vbCrLf + "ENDSEC" + vbCrLf + "  0" + vbCrLf + "EOF" + vbCrLf
    Dim PolilineaInizio As String = "  0" + vbCrLf + "POLYLINE" + vbCrLf + "  8" + vbCrLf + "NOMEDELPIANO" + vbCrLf + " 66" + vbCrLf + "1" + vbCrLf + " 10" + vbCrLf + "0.0" + vbCrLf + " 20" + vbCrLf + "0.0" + vbCrLf + " 30" + vbCrLf + "0.0" + vbCrLf + " 70" + vbCrLf + "1" + vbCrLf
    Dim SplitPolilineainizio = Split(PolilineaInizio, vbCrLf)

    Dim VerticePolilinea As String = "  0" + vbCrLf + "VERTEX" + vbCrLf + " 10" + vbCrLf + " 2400096.442" + vbCrLf + " 20" + vbCrLf + " 4827815.933" + vbCrLf + " 30" + vbCrLf + "0.0" + vbCrLf
    Dim SplitVerticePolilinea = Split(VerticePolilinea, vbCrLf)

End Module
