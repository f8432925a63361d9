''' <summary>
''' Rebuilds the Rigenera display list from scratch by walking each drawing source and adding one
''' entry per visible item. For each item, coordinates and flags are staged in Configura fields
''' before AggiungiRigenera copies them, with style defaults, into the next Rigenera slot.
''' AggiungiRigenera clears Configura.Bloccato and Congelato after every entry, so each caller sets
''' them again for each item. RigeneraTutto fixes the order: the Wegis extract is loaded and emitted
''' before the rasters, which reload EMP and overwrite the offsets in Configura for each raster.
''' CercaPuntoAssociato resolves point names through shared globals chosen by PrimoPunto.
''' </summary>
Module Rigenerazione
	''' <summary>
	''' Setting RigeneraTot to 0 makes the list refill rather than append. ColoreDefault is saved
	''' first and restored at the end, so it is left as it was found.
	''' </summary>
	Public Sub RigeneraTutto()

		Dim ColoreWS As String = Configura.ColoreDefault
		RigeneraTot = 0


		With Configura
			EMP = EstrattoWegis.RasterEMP
			CaricaEMPEstratto()
			PosBitmapX = EstrattoWegis.X
			PosBitmapY = EstrattoWegis.Y
			ScalaImmagine = EstrattoWegis.Scala
			.Spostamentox = EstrattoWegis.Spostamentox
			.SpostamentoY = EstrattoWegis.SpostamentoY


			' The extract is emitted with the Wegis offsets just copied into Configura. It has to
			' run before RigeneraRaster, which replaces EMP and those offsets for each raster it
			' loads.
			RigeneraEstratto()

			RigeneraRaster()
			RigeneraProposta()
			RigeneraAssociato()
			RigeneraSette()
			RigeneraPolilinee()
			RigeneraLinee()
			RigeneraPunti()

			' Extents are recalculated once every entry exists. ZoomTuttoSiNo = 1 fits the view to
			' the whole drawing, while any other value keeps the current view and only recomputes
			' limits before redrawing.
			RicalcolaIngombroPolilinee()
			If ZoomTuttoSiNo = 1 Then
				Zoom_Tutto()
			Else
				CalcolaLimitiDisegno()
				Ridisegna2()

			End If
		End With


		Configura.ColoreDefault = ColoreWS

	End Sub
	''' <summary>
	''' Each raster not marked Eliminato is loaded like an extract: AzzeraEstratto empties the
	''' buffers, its EMP and offsets are set, and RigeneraEstratto emits it. EstrattoSiNo is forced
	''' to 1 so RigeneraEstratto does not skip it, and it stays 1 afterwards.
	''' </summary>
	Public Sub RigeneraRaster()
		Dim n As Integer
		For n = 0 To RasterTot - 1 Step 1
			Dim ColoreRaster As String = ""
			Dim SpostamentoX As Double
			Dim SpostamentoY As Double
			If Raster(n).Eliminato <> 0 Then GoTo 10
			AzzeraEstratto()
			EMP = Raster(n).RasterEMP
			With Configura
				.EstrattoSiNo = 1
				CaricaEMPEstratto()
				SpostamentoX = Raster(n).Spostamentox
				SpostamentoY = Raster(n).SpostamentoY
				.Spostamentox = Raster(n).Spostamentox
				.SpostamentoY = Raster(n).SpostamentoY
				RigeneraEstratto()
			End With
10:
		Next
	End Sub

	''' <summary>
	''' Lines are emitted as entity 2 only while PLineeSINO is 0, and deleted or frozen lines are
	''' skipped. Coordinates and the selection and lock flags go through Configura because
	''' AggiungiRigenera reads them from there.
	''' </summary>
	Public Sub RigeneraLinee()
		Dim n As Integer
		Dim a1 As Object
		With Configura
			If .PLineeSINO = 0 Then
				For n = 0 To LineaTot - 1 Step 1
					If Linea(n).Eliminato <> 0 Or Linea(n).Congelato <> 0 Then GoTo 10
					a1 = 2
					.X1 = Linea(n).X1
					.Y1 = Linea(n).Y1
					.Z1 = Linea(n).Z1
					.X2 = Linea(n).X2
					.Y2 = Linea(n).Y2
					.Z2 = Linea(n).Z2

					.Selezionato = Linea(n).Selezionato
					.Bloccato = Linea(n).Bloccato
					AggiungiRigenera(a1, n, "", Linea(n).Descrizione, Linea(n).Colore, Linea(n).Font, Linea(n).HFont, Linea(n).Tratteggio, Linea(n).Spessore, Linea(n).NomeLayer)
10:             Next
			End If


		End With
	End Sub
	''' <summary>
	''' Points become entity 1 entries, skipping deleted or frozen ones. The second coordinate slot
	''' carries the point's SpoX, SpoY and SpoZ rather than an end point, and the label uses
	''' ColoreNome and HNome.
	''' </summary>
	Public Sub RigeneraPunti()
		Dim n As Integer
		Dim PuntoE As Integer = 1
		With Configura
			For n = 0 To PuntoTot - 1 Step 1
				If Punto(n).Eliminato <> 0 Or Punto(n).Congelato <> 0 Then GoTo 10
				.Selezionato = Punto(n).Selezionato
				.Bloccato = Punto(n).Bloccato
				.CongelatoDefault = Punto(n).Congelato
				.X1 = Punto(n).X1
				.Y1 = Punto(n).Y1
				.Z1 = Punto(n).Z1
				.X2 = Punto(n).SpoX
				.Y2 = Punto(n).SpoY
				.Z2 = Punto(n).SpoZ
				AggiungiRigenera(PuntoE, n, Punto(n).Nome, Punto(n).Descrizione, Punto(n).ColoreNome, Punto(n).Font, Punto(n).HNome, 1, 1, Punto(n).NomeLayer)
10:
			Next
		End With
	End Sub

	Public Sub RigeneraAssociato()
		Dim n As Long
		Dim B As Long
		Dim C As Object
		With Configura
			For n = 0 To ARCHIVIOASSOCIATOTOT - 1 Step 1
				.Entita = ARCHIVIOASSOCIATO(n).Entita
				Select Case .Entita
					' Entities 10 and 20 each become a single entry. Lock and freeze come from the
					' entry's LayerAssociato layer, and selection is cleared.
					Case 10, 20
						.X1 = ARCHIVIOASSOCIATO(n).X1
						.Y1 = ARCHIVIOASSOCIATO(n).Y1
						.Z1 = ARCHIVIOASSOCIATO(n).Z1
						.X2 = ARCHIVIOASSOCIATO(n).X2
						.Y2 = ARCHIVIOASSOCIATO(n).Y2
						.Z2 = ARCHIVIOASSOCIATO(n).Z2
						.Bloccato = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Bloccato
						.Congelato = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Congela
						.Selezionato = 0
						.IndiceEntita = 0
						' The entry takes the layer's style as it is, so the defaults of new
						' entities are left untouched. Index 0, as for the extract's points: the
						' drawing takes a point's label sizes from Punto(IndiceEntita).
						Dim Strato As A_Layer = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer)
						AggiungiRigenera(.Entita, .IndiceEntita, ARCHIVIOASSOCIATO(n).Nome, ARCHIVIOASSOCIATO(n).Descrizione, Strato.Colore, Strato.Font, Strato.HFont, Strato.Tratteggio, Strato.Spessore, "")

					' The text in ContornoSette(n), at the same index as the archive entry, is
					' split on commas and walked as consecutive name pairs. For example, "A,B,C,"
					' splits into four items with UBound 3, so B runs 0 to 1 and visits (A,B) and
					' (B,C); without the trailing comma only (A,B) is visited. Each pair is
					' resolved with CercaPuntoAssociato and staged in Configura with the layer's
					' style.
					Case 77	'Sette

						.Entita = 77
						C = Split(ContornoSette(n).SETTE, ",")
						For B = 0 To UBound(C) - 2 Step 1
							PrimoPuntoNome = C(B)
							PrimoPunto = 0
							CercaPuntoAssociato()
							PrimoPunto = 1
							PrimoPuntoNome = C(B + 1)
							CercaPuntoAssociato()
							.X1 = PrimoPuntoX
							.Y1 = PrimoPuntoY
							.Z1 = PrimoPuntoZ
							.X2 = SecondoPuntoX
							.Y2 = SecondoPuntoY
							.Z2 = SecondoPuntoZ
							.Nome = ARCHIVIOASSOCIATO(n).Nome
							.Bloccato = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Bloccato
							.Congelato = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Congela
							.FontDefault = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Font
							.HFontDefault = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).HFont
							.Selezionato = 0
							.TratteggioDefault = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Tratteggio
							.SpessoreDefault = LayerAssociato(ARCHIVIOASSOCIATO(n).Layer).Spessore
							.IndiceEntita = 0
						Next B

				End Select
			Next n

		End With

	End Sub
	''' <summary>
	''' Scans the archive for the first entity 10 whose Nome equals PrimoPuntoNome. PrimoPunto 0
	''' fills the PrimoPunto globals and IndicePunto, and 1 fills the SecondoPunto globals and
	''' IndicePunto1. If no name matches, those globals keep their previous values, and any other
	''' PrimoPunto value fills nothing.
	''' </summary>
	Public Sub CercaPuntoAssociato()
		Dim n As Long
		For n = 0 To ARCHIVIOASSOCIATOTOT - 1 Step 1
			If ARCHIVIOASSOCIATO(n).Entita = 10 Then
				Select Case PrimoPunto
					Case 0

						If ARCHIVIOASSOCIATO(n).Nome = PrimoPuntoNome Then
							PrimoPuntoX = ARCHIVIOASSOCIATO(n).X1
							PrimoPuntoY = ARCHIVIOASSOCIATO(n).Y1
							PrimoPuntoZ = ARCHIVIOASSOCIATO(n).Z1
							PrimopuntoD = ARCHIVIOASSOCIATO(n).Descrizione
							Configura.IndicePunto = n
							Exit Sub
						End If
					Case 1
						If ARCHIVIOASSOCIATO(n).Nome = PrimoPuntoNome Then
							SecondoPuntoX = ARCHIVIOASSOCIATO(n).X1
							SecondoPuntoY = ARCHIVIOASSOCIATO(n).Y1
							SecondoPuntoZ = ARCHIVIOASSOCIATO(n).Z1
							SecondoPuntoD = ARCHIVIOASSOCIATO(n).Descrizione
							Configura.IndicePunto1 = n
							Exit Sub
						End If

				End Select
			End If
		Next n
	End Sub

	''' <summary>
	''' Appends one entry at RigeneraTot, taking coordinates X1 to Z2 and the lock, freeze and
	''' selection flags from Configura, so callers must set those first.
	''' </summary>
	Public Sub AggiungiRigenera(Entita As Integer, IndiceEntita As Long, Nome As String, Descriz As String, Colore As String, Font As String, AltezzaFont As Single, Tratteggio As Integer, Spessore As Single, NomeLayer As String)

		With Configura
			' Growth keeps at least 1000 spare slots. With UBound 5000, adding at RigeneraTot 4001
			' redims the array to 15000 before writing.
			If RigeneraTot > UBound(Rigenera) - 1000 Then ReDim Preserve Rigenera(UBound(Rigenera) + 10000)
			Rigenera(RigeneraTot).Entita = Entita
			Rigenera(RigeneraTot).Nome = Nome
			Rigenera(RigeneraTot).IndiceEntita = IndiceEntita
			Rigenera(RigeneraTot).X1 = .X1
			Rigenera(RigeneraTot).Y1 = .Y1
			Rigenera(RigeneraTot).Z1 = .Z1
			Rigenera(RigeneraTot).X2 = .X2
			Rigenera(RigeneraTot).Y2 = .Y2
			Rigenera(RigeneraTot).Z2 = .Z2
			' These tests read Configura.Entita, not the Entita argument. The overrides apply in
			' order: description colours for 81, then Coral for an empty colour, then a colour
			' equal to a black or white background is swapped, so "White" on a White background
			' becomes Black.
			If .Entita = 81 And Descriz = "ESTRATTO" Then Colore = "Green"
			If .Entita = 81 And Descriz = "PROPOSTA" Then Colore = "Coral"
			If Colore = "" Then Colore = "Coral"
			If Font = "" Then Font = "Calibri"
			If AltezzaFont <= 0 Then AltezzaFont = 10
			If .ColoreFondo = "Black" And Colore = .ColoreFondo Then Colore = "White"
			If .ColoreFondo = "White" And Colore = .ColoreFondo Then Colore = "Black"
			Rigenera(RigeneraTot).Descrizione = Descriz
			Rigenera(RigeneraTot).Bloccato = .Bloccato
			Rigenera(RigeneraTot).Congelato = .Congelato
			Rigenera(RigeneraTot).Colore = Colore
			Rigenera(RigeneraTot).Font = Font
			Rigenera(RigeneraTot).HFont = AltezzaFont
			Rigenera(RigeneraTot).Tratteggio = Tratteggio
			Rigenera(RigeneraTot).Spessore = Spessore
			Rigenera(RigeneraTot).Selezionato = .Selezionato

			Rigenera(RigeneraTot).NomeLayer = NomeLayer

			RigeneraTot = RigeneraTot + 1

			' Lock and freeze are cleared after each entry so they do not carry into the next one;
			' Selezionato is not cleared.
			.Bloccato = 0
			.Congelato = 0

		End With

	End Sub
	''' <summary>
	''' Emits the loaded extract only when EstrattoSiNo is 1, shifting X and Y by the Configura
	''' offsets. Every entry is locked.
	''' </summary>
	Public Sub RigeneraEstratto()
		Dim n As Integer
		Dim m As Integer
		Dim A3 As Object
		Dim A1 As String
		With Configura
			If .FontEstratto = "" Then
				.FontEstratto = "Calibri"
			End If
			If .AltezzaFontEstratto < 1 Then .AltezzaFontEstratto = 10
			If .EstrattoSiNo = 1 Then
				For n = 0 To LineaEstrattoTot - 1 Step 1
					.X1 = LineaEstratto(n).X1 + .Spostamentox
					.Y1 = LineaEstratto(n).Y1 + .SpostamentoY
					.Z1 = 0
					.X2 = LineaEstratto(n).X2 + .Spostamentox
					.Y2 = LineaEstratto(n).Y2 + .SpostamentoY
					.Z2 = 0
					.Congelato = 0
					.Bloccato = 1

					' The upper-cased description picks entity code 100 to 104 and the layer name,
					' and any other description is not emitted. MISURATE lines are dropped unless
					' MisurateSiNo is 1. FABBRICATO and PARTICELLA ignore the line's own hatch and
					' thickness, using hatch 0 with thickness 3 or 2.
					Select Case UCase(LineaEstratto(n).Descrizione)
						Case "MISURATE"
							If .MisurateSiNo <> 1 Then GoTo 10
							m = 100
							AggiungiRigenera(m, 0, "", LineaEstratto(n).Descrizione, LineaEstratto(n).Colore, .FontEstratto, .AltezzaFontEstratto, LineaEstratto(n).Tratteggio, LineaEstratto(n).Spessore, "MISURETE")

						Case "FABBRICATO"
							m = 101
							AggiungiRigenera(m, 0, "", LineaEstratto(n).Descrizione, LineaEstratto(n).Colore, .FontEstratto, .AltezzaFontEstratto, 0, 3, "FABBRICATO")

						Case "PARTICELLA"
							m = 102
							AggiungiRigenera(m, 0, "", LineaEstratto(n).Descrizione, LineaEstratto(n).Colore, .FontEstratto, .AltezzaFontEstratto, 0, 2, "PARTICELLA")

						Case "PUNTINI"
							m = 103
							AggiungiRigenera(m, 0, "", LineaEstratto(n).Descrizione, LineaEstratto(n).Colore, .FontEstratto, .AltezzaFontEstratto, LineaEstratto(n).Tratteggio, LineaEstratto(n).Spessore, "PUNTEGGIATE")

						Case "TRATTEGGI"
							m = 104
							AggiungiRigenera(m, 0, "", LineaEstratto(n).Descrizione, LineaEstratto(n).Colore, .FontEstratto, .AltezzaFontEstratto, LineaEstratto(n).Tratteggio, LineaEstratto(n).Spessore, "TRATTEGGIATE")

					End Select

10:
				Next n

				If .FontEstratto = "" Then
					.FontEstratto = "Calibri"
					.AltezzaFontEstratto = 10
				End If
				If .ColorePuntiEstratto = "" Then
					.ColorePuntiEstratto = "Black"
				End If
				For n = 0 To PuntoEstrattoTot - 1 Step 1
					' The lock is set again on every pass because AggiungiRigenera clears it after
					' each entry. Points keep their own Z unshifted and have no second coordinate.
					.Bloccato = 1
					.X1 = PuntoEstratto(n).X1 + .Spostamentox
					.Y1 = PuntoEstratto(n).Y1 + .SpostamentoY
					.Z1 = PuntoEstratto(n).Z1
					.X2 = 0
					.Y2 = 0
					.Z2 = 0
					A1 = PuntoEstratto(n).Nome
					' When AreaParticelleSiNo is 0, the label is cut at the first parenthesis, so
					' "123(45)" shows as "123".
					If InStr(PuntoEstratto(n).Nome, "(") > 0 And .AreaParticelleSiNo = 0 Then
						A3 = Split(PuntoEstratto(n).Nome, "(")
						A1 = A3(0)
					End If
					' Entity 11 points appear only when PuntiEstrattoSiNo is 1 and go to layer
					' PUNTIESTRATTO; every other entity goes to NOMIPARTICELLE.
					Select Case PuntoEstratto(n).Entita
						Case 11
							If .PuntiEstrattoSiNo = 1 Then
								AggiungiRigenera(PuntoEstratto(n).Entita, 0, A1, PuntoEstratto(n).Descrizione, .ColorePuntiEstratto, .FontEstratto, .AltezzaFontEstratto, 1, 1, "PUNTIESTRATTO")
							End If
						Case Else
							AggiungiRigenera(PuntoEstratto(n).Entita, 0, A1, PuntoEstratto(n).Descrizione, .ColorePuntiEstratto, .FontEstratto, .AltezzaFontEstratto, 1, 1, "NOMIPARTICELLE")

					End Select

				Next n
			End If

		End With
	End Sub

End Module
