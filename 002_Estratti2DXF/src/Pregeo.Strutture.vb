' Declares the shared data structures for map images, decoding parameters, parsed survey booklets
' and CXF file data, along with four helper routines that read or update module state.
' PrefissoInEMP rewrites the type 7 records held in LibrettoSplit.Estratto, so that text and
' PrefissoParticelle must be set before it is called. EstraiDataCreazioneOriginale and
' CalcolaNomeFileXML return nothing and write their results into DataCreaZioneFile and
' NomeFileXML. ChiudiProcesso works on its own and closes a running program that matches a full
' executable path.
Imports System.IO

Imports VB = Microsoft.VisualBasic

Partial Module Pregeo

    Structure Imagen1
        Dim Immagine As System.Drawing.Bitmap      'per nuova cartella definitiva
        Dim ImmagineEst As System.Drawing.Bitmap
        Dim ImmagineNord As System.Drawing.Bitmap
    End Structure

    ''' <summary>
    ''' Holds integer coordinate values, a map scale, bitmaps with matching string and numeric
    ''' fields, and output names for one map-decoding pass; nothing in this module reads or writes
    ''' it.
    ''' </summary>
    Structure DecoMappa1
        Dim XXX As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim X3 As Integer
        Dim X4 As Integer
        Dim X5 As Integer
        Dim X6 As Integer
        Dim YYY As Integer
        Dim Y1 As Integer
        Dim Y2 As Integer
        Dim Y3 As Integer
        Dim Y4 As Integer
        Dim Y5 As Integer
        Dim Y6 As Integer

        Dim ScalaMappa As Double
        Dim NuparX As Integer
        Dim NuparY As Integer
        Dim CorX1 As Integer
        Dim CorX2 As Integer
        Dim CorY1 As Integer
        Dim CorY2 As Integer

        Dim Immagine As System.Drawing.Bitmap      'per nuova cartella definitiva

        Dim ParametroEst As Integer
        Dim ParametroNord As Integer
        Dim ImmagineEst As System.Drawing.Bitmap
        Dim ImmagineNord As System.Drawing.Bitmap
        Dim ParolaEst As String
        Dim ParolaNord As String
        Dim IEST As Double
        Dim INORD As Double

        Dim ImmagineComune As System.Drawing.Bitmap
        Dim ImmagineFOGLIO As System.Drawing.Bitmap
        Dim ParolaComune As String
        Dim ParolaFoglio As String
        Dim ParolaData As String
        Dim ImmagineData As System.Drawing.Bitmap

        Dim MosaicatoSiNo As Integer
        Dim NomePNG As String
        Dim EMP As String
    End Structure

    ''' <summary>
    ''' Holds the pieces of one booklet and its extract, mostly as raw text blocks.
    ''' </summary>
    Structure SplitLibretto
        Dim Libretto As String
        Dim SoloLibretto As String
        Dim NomeLibrettoDat As String
        Dim IndiceLibretto As String
        Dim NomeLibretto As String
        Dim Proposta As String
        Dim LibrettoData As String
        Dim LibrettoProtocollo As String
        Dim LibrettoCFComune As String
        Dim LibrettoSoloCF As String
        Dim LibrettoSoloCT As String
        Dim LibrettoSezione As String
        Dim LibrettoFoglio As String
        Dim LibrettoFoglioNumerico As String
        Dim LibrettoAllegato As String
        Dim LibrettoMappali As String
        Dim LibrettoQMedia As String
        Dim LibrettoEstMedia As String
        Dim LibrettoVersionePregeo As String
        Dim LibrettoPrecisioni As String
        Dim LibrettoTipologiaPregeo As String
        Dim LibrettoTipologiaGeoMappa As String
        Dim LibrettoStrumentazione As String
        Dim LibrettoPFSchema As String
        Dim LibrettoPFSchemaCombinazioni As String
        ''' <summary>
        ''' Declared without As, so it is Object and can hold the String array that Split returns;
        ''' the same applies to the other untyped Split fields.
        ''' </summary>
        Dim SplitLibrettoPFSchemaCombinazioni
        Dim LibrettoStazioniSchema As String
        Dim SplitLibrettoStazioniSchema
        Dim RigaZero As String        'riga che inizia con "0|"
        Dim RigaNove As String
        Dim Riga12 As String
        Dim Riga45 As String
        Dim Riga8 As String
        Dim Relazione As String
        Dim Censuario As String

        Dim Riga7 As String
        Dim Riga7Split As String

        Dim PF As String
        Dim EStrattoEstMin As Double      ', in P71 CAMBIO PERCHÉ A VOLTE LE È COME DECIMALE//MAX ASCISSA Xo coordinata est MINIMA in ESTRATTO    
        Dim EstrattoEstMax As Double      ', in P71 Max //MAX ASCISSA Xo coordinata est MASSIMA in ESTRATTO    
        Dim EstrattoEstMedia As Double
        Dim EstrattoReport As String

        Dim Righe12GPS As String      'new
        Dim Righe12NoGPS As String    'new
        Dim Poligonali As String
        Dim Titolari As String
        Dim Estratto As String
        Dim EstrattoNome As String
        Dim EstrattoNomeCompleto As String
        Dim EstrattoNomePNG As String
        Dim EstrattoNomeEMP As String
        Dim EstrattoSMP As String
        Dim EstrattoAGG As String
        Dim EstrattoXMP As String
        Dim EstrattoNomeZIP As String

        Dim Estratto0 As String        ', estratto senza decoriche e mappa limitrofa
        Dim EstrattoComune As String
        Dim EstrattoMappali As String
        Dim EstrattoMappaliStralciati As String
        Dim EstrattoFoglio As String
        Dim EstrattoProvincia As String
        Dim EstrattoProvinciaEstesa As String
        Dim Estratto8 As String
        Dim EstrattoPF8 As String
        Dim Estratto7 As String
        Dim EstrattoPFCART As String
        Dim EstrattoDITTA As String
        Dim EstrattoDISTANZA As String
        Dim EstrattoPARTICELLA As String
        Dim EstrattoDISTORSIONE As String
        Dim EstrattoSCALAORIGINARIA As String
        Dim EstrattoINQUADRAMENTO As String
        Dim EstrattoProssimoPunto As Integer
        Dim EstrattoZona As String
        Dim EstrattoData As String
        Dim EstrattoComuneEsteso As String

        Dim Tecnico As String
        Dim TecnicoCognome As String
        Dim TecnicoNome As String
        Dim TecnicoQualifica As String
        Dim TecnicoProvincia As String
        Dim TecnicoSiglaProvincia As String
        Dim TecnicoCodiceFiscale As String
        Dim TecnicoNumeroIscrizione As String
        Dim TecnicoTelefono As String
        Dim TecnicoEmail As String
        Dim Provincia As String
        Dim ProvinciaSigla As String
        Dim PregeoSiglaProvDiComp As String
        Dim PregeoProtocollo As String
        Dim PuntiEstratto As String       'tipo 1
        Dim PuntiLEstratto As String      'tipo 2
        Dim PuntiSEstratto As String      'tipo 3
        Dim PuntiTEstratto As String      'tipo 4
        Dim Righe7Estratto As String      'tipo 5
        Dim RigheLEstratto As String      'tipo 6
        Dim RigheLEStrattoUniche As String    'valori unici
        Dim PuntiProposta As String
        Dim PuntiLProposta As String
        Dim PuntiSProposta As String
        Dim PuntiTProposta As String
        Dim Righe7Proposta As String
        Dim RigheLProposta As String

        Dim RaccoltaDescrizioni As String
        Dim SplitRaccoltaDescrizioni

        Dim Ingombro8X1 As Double
        Dim Ingombro8Y1 As Double
        Dim Ingombro8X2 As Double
        Dim Ingombro8Y2 As Double

        Dim PuntiInterniLEstratto As String
    End Structure

    ''' <summary>
    ''' Holds the identifying fields of one CXF file.
    ''' </summary>
    Structure CXFDati1
        Dim NomeFileCXF As String
        Dim Comune As String
        Dim CodiceProvincia As String
        Dim Allegato As String
        Dim Particella As String
        Dim Foglio5 As String
        Dim Foglio4 As String
        Dim SoloFoglio As String
        Dim Sezione As String
        Dim ComuneFiscale As String

        Dim Sviluppo As String
        Dim ParticelleEMP As String
        Dim RigaZero As String
    End Structure












    ''' <summary>
    ''' chiude il processo allegato al file
    ''' </summary>
    ''' <param name="percorsoCompleto"></param>
    Public Sub ChiudiProcesso(ByVal percorsoCompleto As String)
        ' Any failure outside the loop, such as a bad path in GetFileNameWithoutExtension, is only
        ' printed to the console and never reaches the caller.
        Try
            ' Rimuove l'estensione e ottiene il nome senza percorso
            Dim nomeProcesso As String = IO.Path.GetFileNameWithoutExtension(percorsoCompleto)

            ' Cerca tutti i processi con quel nome
            Dim processi As Process() = Process.GetProcessesByName(nomeProcesso)

            ' Matching on the name alone would also catch programs with the same name in other
            ' folders, so each candidate is also checked against the full path, ignoring case.
            For Each p As Process In processi
                ' Reading MainModule can throw for processes whose access is denied or that have a
                ' different bitness; this inner Try skips such a process and moves on to the next
                ' one.
                Try
                    ' Verifica che sia il processo con lo stesso percorso completo
                    If String.Compare(p.MainModule.FileName, percorsoCompleto, StringComparison.OrdinalIgnoreCase) = 0 Then
                        ' A close request to the main window comes first; Kill is used only if the
                        ' process is still running after up to 5000 ms, so the call can block for
                        ' five seconds.
                        p.CloseMainWindow()
                        p.WaitForExit(5000)
                        If Not p.HasExited Then p.Kill()
                        ' Only the first matching process is closed; a second instance started
                        ' from the same path stays open.
                        Exit For
                    End If
                Catch ex As Exception
                    ' In caso di accesso negato o errore, ignora
                End Try
            Next
        Catch ex As Exception
            Console.WriteLine("Errore: " & ex.Message)
        End Try
    End Sub



    ''' <summary>
    ''' Aggiunge il prefisso alle particelle del libretto inserito in EMP
    ''' </summary>
    Public Sub PrefissoInEMP()

        Dim n As Integer

        Dim SplitLibretto_TEMP As Object
        ' Splitting on CR LF means text with bare LF line endings stays as a single element and is
        ' not changed.
        SplitLibretto_TEMP = Split(LibrettoSplit.Estratto, vbCrLf)

        Dim SplitTemp, SplitTempLibretto
        ' The loop stops one short of UBound, so the last element, often the empty piece after a
        ' trailing CR LF, is never examined.
        For n = 0 To UBound((SplitLibretto_TEMP), 1) - 1
            ' Val reads the leading number of the line, so only type 7 records are changed.
            ' "7|3|..." matches, "17|..." gives 17 and does not match, and "7|0|" records are
            ' skipped.
            If Val(SplitLibretto_TEMP(n)) = 7 And Mid(SplitLibretto_TEMP(n), 1, 4) <> "7|0|" Then
                SplitTemp = Split(SplitLibretto_TEMP(n), "|")
                ' Fields are counted from the end. For "7|3|100|101|0|0", UBound is 5, so indices
                ' 2 and 3 become "P_100" and "P_101" when the prefix is P. A line with fewer than
                ' four fields gives a negative index and throws.
                SplitTemp(UBound(SplitTemp, 1) - 3) = PrefissoParticelle & "_" & SplitTemp(UBound(SplitTemp, 1) - 3)
                SplitTemp(UBound(SplitTemp, 1) - 2) = PrefissoParticelle & "_" & SplitTemp(UBound(SplitTemp, 1) - 2)
                ' Nothing checks for an existing prefix, so calling the routine twice gives
                ' "P_P_100".
                SplitLibretto_TEMP(n) = Join(SplitTemp, "|")
            End If

        Next
        ' Joining again with CR LF keeps the original line layout, including any trailing empty
        ' element.
        LibrettoSplit.Estratto = Join(SplitLibretto_TEMP, vbCrLf)

    End Sub


    '.FUNZIONA
    ''' <summary>
    ''' Calcola la data di creazione originale del file
    ''' </summary>
    ''' <param name="percorsoFile"></param>
    Public Sub EstraiDataCreazioneOriginale(ByVal percorsoFile As String)


        ' Estrae la data di modifica del file originale
        Dim dataModificaOriginale As String = IO.File.GetLastWriteTime(percorsoFile).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)

        ' In a custom format string, "/" and ":" stand for the culture's separators. The invariant
        ' culture is used, so they are always a literal "/" and ":", which these Replace calls
        ' remove.
        dataModificaOriginale = Replace(dataModificaOriginale, "/", "")

        Dim Split_dataModificaOriginale
        ' Split with no delimiter splits on spaces, giving the ddMMyyyy date in element 0 and the
        ' HH:mm:ss time in element 1.
        Split_dataModificaOriginale = Split(dataModificaOriginale)

        ' Mid takes positions 5–8, 3–4 and 1–2 to reorder ddMMyyyy into yyyyMMdd, then adds an
        ' underscore and the time without colons. The result, yyyyMMdd_HHmmss, sorts as text in
        ' the same order as time.
        DataCreaZioneFile = Replace(Mid(Split_dataModificaOriginale(0), 5, 4) & _
                    Mid(Split_dataModificaOriginale(0), 3, 2) & _
                    Mid(Split_dataModificaOriginale(0), 1, 2) & "_" & Split_dataModificaOriginale(1), ":", "")

        Return

    End Sub
    '.FUNZIONA
    '-----------------------------------------------------------------------------
    'calcola nome file XML
    Public Sub CalcolaNomeFileXML(ByVal FileXMLNome As String)

        ' ** file XML
        Dim RichiestaString As String = File.ReadAllText(FileXMLNome)

        Dim Split_Richiesta, RichiestaSplit

        Dim NomeFileXMLTemp As String
        ' The first occurrence of the attribute text is used. Splitting the remainder on double
        ' quotes puts the value between the first pair of quotes at index 1. If the attribute is
        ' missing, Split returns one element and index 1 throws.
        Split_Richiesta = Split(RichiestaString, "Titolo=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = RichiestaSplit(1)


        ' Each search runs on the whole text, so an earlier attribute whose name ends in the same
        ' text, for example another "...Provincia=", would be picked instead.
        Split_Richiesta = Split(RichiestaString, "Provincia=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        Split_Richiesta = Split(RichiestaString, "CodiceComune=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        ' The leading space stops this search from matching inside "CodiceComune=", which ends
        ' with the same text.
        Split_Richiesta = Split(RichiestaString, " Comune=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        Split_Richiesta = Split(RichiestaString, "Foglio=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        Split_Richiesta = Split(RichiestaString, "ParticellaNum=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        ' A longer attribute name ending in "Data=" that appears earlier would be matched here
        ' first.
        Split_Richiesta = Split(RichiestaString, "Data=")
        RichiestaSplit = Split(Split_Richiesta(1), """")
        NomeFileXMLTemp = NomeFileXMLTemp & "_" & RichiestaSplit(1)

        ' The result has the form
        ' Titolo_Provincia_CodiceComune_Comune_Foglio_ParticellaNum_Data.XML. Only spaces are
        ' replaced; any other characters in the values are carried into the name unchanged.
        NomeFileXML = Replace(NomeFileXMLTemp, " ", "_") & ".XML"
    End Sub
    '-----------------------------------------------------------------------------

End Module
