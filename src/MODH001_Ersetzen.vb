Imports Bentley.ProStructures
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Modification
Imports Bentley.ProStructures.Modification.ObjectData
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Assignment

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports ProSteelTools.Utils_CAD
Imports System.Math

Namespace ProSteelTools
Partial Public Class MODH001
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs when MODB006 is clicked and carries out the whole replace operation in one pass. It
	''' reads seven text boxes into Doubles, rejects an empty or inverted diameter range, and asks
	''' the user to pick parts. Each hole field of each picked part is then offered, in a fixed
	''' order, to those of the plain, countersunk, stepped, blind, threaded and slotted filter
	''' blocks whose check boxes are ticked. A block that matches rewrites the drill as chosen in
	''' MODC001 and the MODR options, and the dialog closes once all parts are done.
	''' </summary>
	Private Sub BoErsetzen_Click(sender As Object, e As EventArgs) Handles MODB006.Click

		' WriteTemp runs before any input is checked, so it is called even when the range check
		' below closes the dialog. The form is hidden before SelectObjects prompts in the drawing.
		WriteTemp()
		' Hide only makes the window invisible. The form object and its controls stay alive, so
		' the filter check boxes, the MODR options and MODC001 that are read inside the loop still
		' return what the user set before clicking. With the dialog out of the way, the drawing
		' can take the selection prompt that follows.
		Me.Hide()


		' The Editor of the active drawing is fetched once. In this method it is used only to
		' write the MODL004 text to the command line when nothing is picked and the return-for-all
		' setting is off. The selection itself runs through Auswahl, not through this Editor.
		Dim ACADEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
		' ObjektAnzahl receives the count from SelectObjects, or from SelectAllObjects on the
		' fallback path. Only its relation to zero is tested: 0 leads to the fallback or the exit,
		' and a positive value opens the loop. The loop bound itself is read from
		' Auswahl.ObjectCount.
		Dim ObjektAnzahl As Long
		' Auswahl carries the whole selection. The filter is set on it before the prompt, the pick
		' or select-all result is stored in it, and the loop reads ObjectCount and SelectedObject
		' from it for each part.
		Dim Auswahl As New PsSelection
		' ObjektId holds the id of the part currently being processed. The same value goes to
		' readFrom and to SetObjectId, so the property read and the hole-field edit refer to one
		' and the same part.
		Dim ObjektId As Long
		Dim Index As Integer

		Dim oProperties As New PsObjectProperties
		' A single edit object serves every part in turn. SetObjectId in the loop moves it to the
		' next part, so HoleFieldCount, the hole-field handles, and every read, write and explode
		' act on whichever part was set last.
		Dim oEdit As New Modification.Edit.PsEditModification
		Dim oClass As New Assignment.PsDisplayClassManager
		Dim Selection1 As New PsSelection
		' Each of the seven Doubles below is filled from one text box: Durch from BoZuDurchmV,
		' MaxBox and MinBox from the two range boxes, AchseBox from BoZuAchseV, and the three neu
		' values from the new-diameter, depth and angle boxes. The first four decide which holes
		' match, and the last three are the values written to matched holes.
		Dim Durch As Double
		Dim MinBox As Double
		Dim MaxBox As Double
		Dim AchseBox As Double
		Dim neuDmBox As Double
		Dim neuTiefeBox As Double
		Dim neuWinkelBox As Double


		' Every numeric box follows this rule: an empty or non-numeric entry becomes 0.0. All
		' checks below therefore treat 0.0 as "not given". IsNumeric and CDbl follow the current
		' culture, so the decimal separator typed must match the Windows setting. Negative entries
		' pass as numbers and are kept.
		If BoZuDurchmV.Text = "" Then
			Durch = 0.0
		Else
			' IsNumeric is checked first, so CDbl only ever sees text that can be converted. Text
			' such as abc therefore ends up as 0.0 instead of stopping the command with a
			' conversion error. The same guard is repeated for each of the seven boxes.
			If IsNumeric(BoZuDurchmV.Text) Then
				' Durch is later compared with Diameter by plain equality, so it keeps the full
				' value typed. A typed 18 becomes 18.0, while 18.05 stays 18.05 and matches only a
				' hole stored as exactly 18.05.
				Durch = CDbl(BoZuDurchmV.Text)
			Else
				Durch = 0.0
			End If
		End If

		' The maximum is read before the minimum. The order has no effect, because neither value
		' is used until both are read and compared in the range check below.
		If BoZuBereichMax.Text = "" Then
			MaxBox = 0.0
		Else
			If IsNumeric(BoZuBereichMax.Text) Then
				' A typed 20 becomes 20.0 and is the upper bound of every MODR003 diameter test in
				' all six filter blocks. It is also the value compared with MinBox in the check
				' that can stop the command before any selection is made.
				MaxBox = CDbl(BoZuBereichMax.Text)
			Else
				MaxBox = 0.0
			End If
		End If

		If BoZuBereichMin.Text = "" Then
			MinBox = 0.0
		Else
			If IsNumeric(BoZuBereichMin.Text) Then
				' MinBox is the lower bound of the range. A negative minimum is kept as typed, so
				' Min -5 with Max 10 passes the range check and then accepts any hole with a
				' diameter up to 10.0.
				MinBox = CDbl(BoZuBereichMin.Text)
			Else
				MinBox = 0.0
			End If
		End If

		' The range is checked only when MODR003 is selected; in every other mode MinBox and
		' MaxBox are not used. Min must be strictly below Max. Equal values, including two empty
		' boxes read as 0.0, and an inverted pair such as Min 20 with Max 10 both show MODL005 and
		' end the command.
		If MODR003.Checked = True Then

			If MinBox = MaxBox Then
				' MsgBox is modal, so the code waits here until the user confirms the message
				' taken from the MODL005 label. Only after that is the hidden dialog closed.
				MsgBox(MODL005.Text)
				' The form is already hidden at this point. Closing here ends the command before
				' anything is selected, so no part is changed.
				Me.Close()
				' Close does not end this method by itself. Without Exit Sub the code would carry
				' on, read the remaining boxes and show the selection prompt for a dialog that has
				' already been closed.
				Exit Sub
			ElseIf MinBox > MaxBox Then
				MsgBox(MODL005.Text)
				Me.Close()
				' Same exit as in the equal case. Both branches leave before SelectObjects, so a
				' rejected range never reaches the drawing.
				Exit Sub
			End If
		End If

		' BoZuAchseV is read only by the blind and slotted filters under MODR004. There, the 0.0
		' that an empty box gives never matches.
		If BoZuAchseV.Text = "" Then
			AchseBox = 0.0
		Else
			If IsNumeric(BoZuAchseV.Text) Then
				' A typed 12 becomes 12.0. Under MODR004 the blind block compares it with
				' MaximalLength and the slotted block with AxisDistance, both by exact equality.
				' The other four blocks never read it.
				AchseBox = CDbl(BoZuAchseV.Text)
			Else
				AchseBox = 0.0
			End If
		End If

		' The new diameter is written only on MODR006 paths, and only when it is above zero; a blank
		' box leaves the hole as it was.
		If BoErDMneuV.Text = "" Then
			neuDmBox = 0.0
		Else
			If IsNumeric(BoErDMneuV.Text) Then
				' A typed 22 gives 22.0, which each MODR006 path writes as the new Diameter. A
				' negative entry such as -5 parses to -5.0 and then fails every neuDmBox > 0.0
				' test, so with MODR006 checked it changes no hole at all.
				neuDmBox = CDbl(BoErDMneuV.Text)
			Else
				neuDmBox = 0.0
			End If
		End If

		' The depth box has several uses, depending on the target type. It gives the countersink
		' or step depth, the blind length, and the slot axis distance.
		If BoErTiefeV.Text = "" Then
			neuTiefeBox = 0.0
		Else
			If IsNumeric(BoErTiefeV.Text) Then
				' A typed 3 gives 3.0. Every use of the depth is guarded by neuTiefeBox > 0.0, so
				' a blank, zero or negative depth blocks the countersunk, stepped, blind and
				' slotted targets. The plain, threaded, rotate and explode targets never read this
				' value.
				neuTiefeBox = CDbl(BoErTiefeV.Text)
			Else
				neuTiefeBox = 0.0
			End If
		End If

		' The angle box is used only by the countersunk and stepped targets. It is stored as
		' entered for countersunk and negated for stepped.
		If BoErWinkelV.Text = "" Then
			neuWinkelBox = 0.0
		Else
			If IsNumeric(BoErWinkelV.Text) Then
				' A typed 90 gives 90.0. Only targets 1 and 2 read the angle, each time together
				' with the depth, so a blank angle stops those two targets and no other.
				neuWinkelBox = CDbl(BoErWinkelV.Text)
			Else
				neuWinkelBox = 0.0
			End If
		End If

		' The filter is set before SelectObjects, so it applies to the selection prompt that
		' follows. The numeric value is passed through unchanged as a SelectionFilter.
		Auswahl.SetSelectionFilter(CType(28223, Bentley.ProStructures.SelectionFilter))
		' SelectObjects shows the MODL003 label text as its prompt and returns how many parts were
		' picked. That result decides below whether the command falls back to all objects, stops,
		' or goes on to the loop.
		ObjektAnzahl = Auswahl.SelectObjects(MODL003.Text)
		' The brackets are needed because Global is a reserved word in Visual Basic. This object
		' is created only so that GlobalSettings.EnableReturnForAll can be read in the zero-pick
		' case below.
		Dim [global] As New CadSystem.PsApplication

		' A result of 0 means nothing was picked. If EnableReturnForAll is set, the command falls
		' back to SelectAllObjects. Otherwise MODL004 goes to the command line and the method
		' returns.
		If ObjektAnzahl = 0 Then
			' The fallback count is stored back in ObjektAnzahl, so the positive test below also
			' governs it. If SelectAllObjects returns 0 as well, the loop is skipped and the
			' dialog closes without changing anything.
			If [global].GlobalSettings.EnableReturnForAll = True Then
				ObjektAnzahl = Auswahl.SelectAllObjects
			Else
				' vbCrLf before and after the text puts the message on its own line in the command
				' line, apart from the selection prompt shown just before.
				ACADEditor.WriteMessage(vbCrLf & MODL004.Text & vbCrLf)
				Exit Sub
			End If
		End If

		' Only a positive result continues. Any other value skips the loop and goes straight to
		' Close.
		If ObjektAnzahl > 0 Then
			' The loop uses Auswahl.ObjectCount, not the value held in ObjektAnzahl. This also covers
			' the SelectAllObjects fallback.
			For Index = 0 To Auswahl.ObjectCount - 1
				' SelectedObject takes a zero-based index. The For bound Auswahl.ObjectCount - 1
				' is worked out once, when the loop starts, so for three selected parts the
				' indexes 0, 1 and 2 are visited. With ObjectCount 0 the loop body does not run at
				' all.
				ObjektId = Auswahl.SelectedObject(Index)
				' readFrom fills the same oProperties object on every pass, replacing the values
				' read for the previous part.
				oProperties.readFrom(ObjektId)
				' SetObjectId points oEdit at the current part. HoleFieldCount and every
				' hole-field read and write below refer to that part, so this call must come
				' before them.
				oEdit.SetObjectId(ObjektId)
				' Parts without hole fields are skipped without any message.
				If oEdit.HoleFieldCount > 0 Then

					' These New instances are replaced by the first assignments inside the loop,
					' so each hole field starts from its own stored values.
					Dim HoleField As New Modification.ObjectData.PsHoleField
					Dim ObjektBohrung As New Modification.PsDrillBasic
					'Neues Bohrbild lesen
					For i = 0 To oEdit.HoleFieldCount - 1
						' Fields are reached by a handle looked up from their number. Every read,
						' write and explode below uses this same hfHandle.
						Dim hfHandle As Long = oEdit.GetHoleFieldHandleFromNumber(i)

						' The field read here is the one that the write-back pair later replaces.
						' Both use hfHandle, so a changed drill lands in the same field it came
						' from and not in the field with the next number.
						HoleField = oEdit.HoleField(hfHandle)
						' Every filter block below tests and edits ObjektBohrung. Changes stay
						' local until a branch writes them back through the field.
						ObjektBohrung = HoleField.DrillBasic

						' Plain-hole filter. MODR001 and MODR004 both apply the change to every
						' plain hole. MODR002 limits it to one exact diameter, and MODR003 to the
						' diameter range. In this block the axis value is never compared with
						' anything.
						If BoFiBohrung.Checked = True Then
							' Hole type is not stored as a field of its own. It is read from which
							' drill values are set: a positive CounterSunkSecond marks
							' countersunk, a negative one stepped, MaximalLength above 0 blind,
							' AxisDistance above 0 slotted, and ThreadedHole threaded. These empty
							' branches drop every hole that has any of these set, so a hole counts
							' as plain only when all of them are zero or False. The order matters
							' only for which branch is skipped; each of them skips.
							If ObjektBohrung.CounterSunkSecond > 0.0 Then
							ElseIf ObjektBohrung.CounterSunkSecond < 0.0 Then
							ElseIf ObjektBohrung.MaximalLength > 0.0 Then
							ElseIf ObjektBohrung.AxisDistance > 0.0 Then
							ElseIf ObjektBohrung.ThreadedHole = True Then
							ElseIf MODR001.Checked = True Or MODR004.Checked = True Then
								' MODC001.SelectedIndex selects the target type, as shown by the
								' fields each branch writes: 0 plain, 1 countersunk, 2 stepped, 3
								' blind, 4 threaded, 5 slotted, 7 explode the hole field. Index 6
								' exists only in the slotted block. Here it, and any index outside
								' 0 to 7, change nothing.
								If MODC001.SelectedIndex = 0 Then
									' MODR005 keeps the hole's current diameter. MODR006 also
									' writes the value from BoErDMneuV as the new diameter. If
									' neither is checked, the branch does nothing.
									If MODR005.Checked = True Then
										' Every type change clears the markers of the other types,
										' so the hole matches exactly one type afterwards. If an
										' old CounterSunkSecond, MaximalLength or AxisDistance
										' were left in place, the type tests above would still
										' class the hole by that older value.
										ObjektBohrung.ThreadedHole = False
										' For a hole that reached this branch through the plain
										' filter, the markers are already zero, False or not
										' positive. Under MODR005 the drill is therefore written
										' back with those markers set to exactly zero and the
										' diameter unchanged.
										ObjektBohrung.AxisDistance = 0.0
										' CounterSunkLength is not tested by any filter. It is
										' zeroed here and set again only by the countersunk and
										' stepped targets, which always write it together with
										' CounterSunkSecond.
										ObjektBohrung.CounterSunkLength = 0.0
										ObjektBohrung.CounterSunkSecond = 0.0
										' The order of these five assignments has no effect,
										' because nothing reaches the part until the write-back
										' pair just below.
										ObjektBohrung.MaximalLength = 0.0
										' Every change reaches the part through this pair of
										' assignments: the drill goes back into the field, and the
										' field goes back to the part under hfHandle. Nothing else
										' in this method writes to the part, so a branch that
										' skips the pair leaves the part unchanged.
										HoleField.DrillBasic = ObjektBohrung
										oEdit.HoleField(hfHandle) = HoleField
									ElseIf MODR006.Checked = True Then
										' Turning a hole plain with a new diameter needs a
										' positive value. A blank or non-numeric diameter box was
										' read as 0.0, and in that case the hole is left as it was
										' instead of getting a zero diameter.
										If neuDmBox > 0.0 Then
											' This path repeats the MODR005 clearing and adds the
											' new diameter. A plain 16.0 hole with a new diameter
											' of 22 is written back as a plain 22.0 hole.
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									End If
								ElseIf MODC001.SelectedIndex = 1 Then
									' Target 1 keeps the MODR005 / MODR006 split of target 0, but
									' both paths also need the depth and angle boxes above zero
									' before anything is written.
									If MODR005.Checked = True Then
										' A countersink needs both a depth and an angle above
										' zero. If either box is blank, zero or negative, the hole
										' is skipped without any message.
										If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											' AxisDistance is cleared so the new countersunk hole
											' is not also matched as a slot when the slotted block
											' runs later in this pass.
											ObjektBohrung.AxisDistance = 0.0
											' The depth box goes to CounterSunkLength and the
											' angle box to CounterSunkSecond. For example, 3 and
											' 90 store 3.0 and 90.0, and the positive angle is
											' what marks the hole as countersunk.
											ObjektBohrung.CounterSunkLength = neuTiefeBox
											ObjektBohrung.CounterSunkSecond = neuWinkelBox
											' MaximalLength is cleared for the same reason: a
											' positive value would let the blind block, which runs
											' after this one, claim the hole as well.
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
										' Here the neuDmBox > 0.0 test sits on the ElseIf itself,
										' unlike in target 0. With MODR006 checked and a blank
										' diameter box, neither branch runs, whatever the depth
										' and angle boxes hold.
										If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = neuTiefeBox
											ObjektBohrung.CounterSunkSecond = neuWinkelBox
											ObjektBohrung.MaximalLength = 0.0
											' With depth 3, angle 90 and new diameter 20, a plain
											' hole is written back countersunk with
											' CounterSunkLength 3.0, CounterSunkSecond 90.0 and
											' Diameter 20.0.
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									End If
								ElseIf MODC001.SelectedIndex = 2 Then
									' Target 2 asks for the same two boxes as target 1 and differs
									' only in the sign of the stored angle.
									If MODR005.Checked = True Then
										' And evaluates both sides, which is harmless here because
										' both are plain Double comparisons. A zero in either box
										' skips the stepped conversion.
										If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = neuTiefeBox
											' Stepped holes are stored with a negated angle: an
											' angle box of 90 writes -90.0. The stepped filter
											' tests only for CounterSunkSecond < 0. The > 0 check
											' on the angle box keeps the stored value strictly
											' negative, so the result is always classed as stepped
											' and never as countersunk or plain.
											ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
											' MaximalLength is cleared so the stepped hole does
											' not also pass the blind test later in this pass.
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
										If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = neuTiefeBox
											ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									End If
								ElseIf MODC001.SelectedIndex = 3 Then
									' Target 3 needs only the depth. The angle box is not read on
									' either path.
									If MODR005.Checked = True Then
										' A blind hole needs a positive depth. With MaximalLength
										' left at 0 the hole would not be classed as blind, so a
										' blank depth box leaves the hole unchanged.
										If neuTiefeBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											' The countersink values are zeroed because a leftover
											' CounterSunkSecond, positive or negative, would still
											' send this hole to the countersunk or stepped filter
											' in a later run.
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											' The MODR005 blind path calls setMaximalLength with
											' the depth, while the MODR006 path below assigns the
											' MaximalLength property directly.
											ObjektBohrung.setMaximalLength(neuTiefeBox)
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
										If neuTiefeBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											' With a depth of 40, MaximalLength becomes 40.0. If
											' the blind filter is also ticked, the blind block
											' later in this pass sees that value and matches the
											' hole again.
											ObjektBohrung.MaximalLength = neuTiefeBox
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									End If
								ElseIf MODC001.SelectedIndex = 4 Then
									' Target 4 sets ThreadedHole to True and clears every numeric
									' marker, which is the only state the threaded filter accepts.
									If MODR005.Checked = True Then
										' Threaded conversion takes no values from the boxes and
										' has no guard. Only the MODR006 path reads a box, to
										' write the diameter, and it needs a diameter above zero.
										ObjektBohrung.ThreadedHole = True
										ObjektBohrung.AxisDistance = 0.0
										ObjektBohrung.CounterSunkLength = 0.0
										ObjektBohrung.CounterSunkSecond = 0.0
										ObjektBohrung.MaximalLength = 0.0
										HoleField.DrillBasic = ObjektBohrung
										oEdit.HoleField(hfHandle) = HoleField
									ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
										' With MODR006, a plain 16.0 hole and a new diameter of 20
										' become a threaded 20.0 hole. A blank diameter box leaves
										' the hole untouched.
										ObjektBohrung.ThreadedHole = True
										ObjektBohrung.AxisDistance = 0.0
										ObjektBohrung.CounterSunkLength = 0.0
										ObjektBohrung.CounterSunkSecond = 0.0
										ObjektBohrung.MaximalLength = 0.0
										ObjektBohrung.Diameter = neuDmBox
										HoleField.DrillBasic = ObjektBohrung
										oEdit.HoleField(hfHandle) = HoleField
									End If
								ElseIf MODC001.SelectedIndex = 5 Then
									' Target 5 reads only the depth box, which supplies the slot
									' axis distance.
									If MODR005.Checked = True Then
										If neuTiefeBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											' The slotted type takes its AxisDistance from the
											' depth box BoErTiefeV; there is no separate slot box.
											' A depth of 25 writes AxisDistance 25.0, and the
											' slotted filter then matches the hole because
											' AxisDistance > 0. A blank depth box is read as 0.0
											' and fails the check, so the hole is not turned into
											' a slot with zero axis distance.
											ObjektBohrung.AxisDistance = neuTiefeBox
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
										If neuTiefeBox > 0.0 Then
											ObjektBohrung.ThreadedHole = False
											' Depth 25 with new diameter 14 gives a slot with
											' AxisDistance 25.0 and Diameter 14.0.
											ObjektBohrung.AxisDistance = neuTiefeBox
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									End If
								ElseIf MODC001.SelectedIndex = 7 Then
									' Exploding uses only the handle and ignores MODR005, MODR006
									' and every value box. The drill values read above are not
									' written back on this path.
									oEdit.ExplodeHoleField(hfHandle)
								End If
							ElseIf MODR002.Checked = True Then
								' This is an exact Double comparison with no tolerance. A typed 18
								' matches a stored 18.0 but not 17.9999. An empty or non-numeric
								' diameter box gives 0.0, which matches only holes with diameter
								' 0.
								If ObjektBohrung.Diameter = Durch Then
									' The target choice below matches the MODR001 branch line for
									' line. It is reached only for holes whose diameter passed the
									' exact test.
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											' After this write the hole has the new diameter, so a
											' second run with the same BoZuDurchmV no longer finds
											' it. If 18 was matched and 22 written, the next run
											' needs 22 in the box.
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										' A plain 12.0 hole matched on 12, with depth 2 and angle
										' 90, becomes countersunk at the same 12.0 diameter. If
										' either box is zero, the hole stays plain.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										' On an exact match, target 2 stores the negated angle. A
										' match on 12 with angle 45 writes -45.0, and the stepped
										' block can then match the hole later in this pass.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										' A plain hole of exactly the box diameter becomes
										' threaded at the same size under MODR005. A match on 16
										' stays 16.0, with ThreadedHole True.
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' The hole-field loop bound was taken from HoleFieldCount
										' once, before the first field was read. An explode
										' therefore does not change which numbers up to that bound
										' the loop still visits for this part.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								End If
							ElseIf MODR003.Checked = True Then
								' Both ends of the range are inclusive: with Min 10 and Max 20,
								' holes of diameter 10 and 20 are both changed. The check at the
								' top has already rejected Min >= Max, so the range always has
								' some width.
								If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
									' Inside the range the target handling equals that of the
									' other two branches. With range 10 to 20, a hole of 9.5 falls
									' outside and is left alone.
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											' A blank new-diameter box stops only this MODR006
											' path. MODR005 above never reads neuDmBox.
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										' Every plain hole in the range gets the same depth and
										' angle from the boxes. Holes of 10.0 and 16.0 in range 10
										' to 20 both end with CounterSunkSecond equal to the typed
										' angle.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										' For range-matched plain holes, angle 30 stores -30.0 on
										' each of them, so the stepped block can match them later
										' in this pass.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										' Every plain hole in the range has the same depth passed
										' to setMaximalLength, whatever its diameter.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										' Range-matched plain holes made threaded under MODR005
										' keep their own diameters: holes of 10.0 and 14.0 in
										' range 10 to 20 stay 10.0 and 14.0.
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										' A range-matched plain hole given depth 20 becomes a slot
										' with AxisDistance 20.0, which the slotted block can
										' match later in this pass.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' ObjektBohrung still holds the values read before the
										' explode, and the countersunk, stepped, blind, threaded
										' and slotted blocks still test them for this field. For a
										' plain hole none of their tests match.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								End If
							End If
						End If

						' Each hole-type filter below is a separate If, not an ElseIf, and all of
						' them work on the same ObjektBohrung after any earlier block has changed
						' it. A hole converted here is tested again by the stepped, blind,
						' threaded and slotted blocks, using its new values. For example, with the
						' countersunk and blind filters both ticked and target index 3, a
						' countersunk hole becomes blind here (MaximalLength set,
						' CounterSunkSecond 0). The blind block then matches it and writes the
						' same change a second time. The plain block has already run for this hole
						' field, so a countersunk hole turned plain here is not picked up again in
						' the same pass.
						If BoFiSenk.Checked = True Then
							' A plain hole that the plain block just made countersunk, say with
							' depth 3 and angle 90, now has CounterSunkSecond 90.0 and passes this
							' test. With MODR001 and target 1, the same values are then written a
							' second time.
							If ObjektBohrung.CounterSunkSecond > 0.0 Then
								' The countersunk filter matches any hole with a positive
								' CounterSunkSecond, even if the hole is also threaded or has a
								' blind length. MODR001 applies the change to all of them.
								If MODR001.Checked = True Or MODR004.Checked = True Then
									' MODR004 joins MODR001 here and ignores BoZuAchseV, because
									' the axis value is compared only in the blind and slotted
									' blocks.
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											' A countersunk 12.0 hole with a new diameter of 10
											' becomes a plain 10.0 hole. With a blank diameter box
											' it stays countersunk.
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												' A countersunk hole kept as countersunk gets the
												' new depth and angle. Both boxes must be above
												' zero, or the existing values stay as they are.
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' A countersunk hole made stepped gets its angle
												' negated, so 60 stores -60.0. The stepped block
												' runs next and, if its filter is ticked, matches
												' the hole there too.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' A countersunk hole made blind under MODR006 loses
												' its angle and gets MaximalLength from the depth
												' box. It then fails this filter, but the blind
												' block further down can match it.
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										If MODR005.Checked = True Then
											' With CounterSunkSecond cleared and ThreadedHole set,
											' this former countersunk hole is in exactly the state
											' the threaded block accepts. That block therefore
											' matches it later in the pass if its filter is
											' ticked.
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												' The slot axis distance comes from the depth box.
												' The slotted block, which runs last in the pass,
												' then sees AxisDistance > 0 and, if ticked, matches
												' this former countersunk hole as well.
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' The field is exploded without writing the drill back.
										' The stepped, blind, threaded and slotted blocks still
										' test the values held in ObjektBohrung afterwards.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								End If

								' This If is separate from the MODR001 If above. The MODR003 ElseIf
								' below belongs to this If.
								If MODR002.Checked = True Then
									' This is the exact diameter match for countersunk holes. A
									' hole of 10.5 matches only when the box holds 10.5, not 10 or
									' 11.
									If ObjektBohrung.Diameter = Durch Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													' A countersunk 12.0 hole matched on 12 and given a
													' new diameter of 14 is written back as a plain 14.0
													' hole.
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													' After a diameter match, angle 90 stores -90.0.
													' Because the value is negative, the stepped block
													' further down can match this hole in the same pass.
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' A diameter-matched countersunk hole made blind
													' here gets MaximalLength from the depth box. The
													' blind block, which runs after the stepped block,
													' can then match it again.
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' Exploding a countersunk field that matches the
											' diameter needs no value boxes.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR003.Checked = True Then
									' The inclusive range test for countersunk holes. The check at
									' the top has already guaranteed MinBox < MaxBox.
									If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
										' Once a hole is inside the range, target handling is
										' identical to the MODR002 branch above. Only the match
										' test differs.
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													' The diameter is overwritten after the range test
													' has passed. A new diameter outside the range, such
													' as 25 with range 10 to 20, is therefore still
													' written.
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' Every countersunk hole in the range receives the
											' same depth and angle, replacing the values each one
											' had before.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A range-matched countersunk hole made threaded has
											' CounterSunkSecond 0.0 afterwards, so the threaded
											' block later in this pass can match it if ticked.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' Range-matched countersunk fields are exploded
											' without any value box being read.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								End If
							End If
						End If

						' Stepped filter: a negative CounterSunkSecond marks a stepped hole. Here
						' MODR004 is grouped with MODR001 and applies the change to every stepped
						' hole.
						If BoFiStufe.Checked = True Then
							' A hole the countersunk block just made stepped now has a negative
							' CounterSunkSecond and is matched here. A stepped hole made
							' countersunk in this block is not seen again by the countersunk
							' block, which has already run for this field.
							If ObjektBohrung.CounterSunkSecond < 0.0 Then
								' Both options apply the change to every stepped hole. No diameter
								' or axis value is compared here.
								If MODR001.Checked = True Or MODR004.Checked = True Then
									' Under MODR004 the axis box is ignored here, so every stepped
									' hole gets the target.
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											' A stepped hole made plain with a new diameter of 10
											' ends with CounterSunkSecond 0.0 and Diameter 10.0,
											' so neither the countersunk nor the stepped test
											' matches it afterwards.
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' Converting a stepped hole to countersunk flips the
												' stored angle to positive. After that, the stepped
												' test (< 0) no longer matches it.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' A stepped hole given a new step angle keeps the
												' negative sign. An angle of 45 stores -45.0, so the
												' hole still passes the stepped filter.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' For a stepped hole made blind under MODR005, the
												' negative angle is cleared and the depth is passed
												' to setMaximalLength.
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' Under MODR006 a stepped hole made blind gets
												' MaximalLength from the depth box, which lets the
												' blind block, run next, match it.
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										' Clearing the negative angle leaves ThreadedHole as the
										' only marker, which the threaded block later in this pass
										' accepts.
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												' With depth 30 the stepped hole becomes a slot with
												' AxisDistance 30.0.
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' Exploding ignores MODR005 and MODR006, as in every
										' block.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								End If

								' This If is separate from the one above. The MODR003 ElseIf below
								' belongs to this MODR002 test. A stepped hole matches only when
								' its diameter equals BoZuDurchmV exactly.
								If MODR002.Checked = True Then
									If ObjektBohrung.Diameter = Durch Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												' A stepped 8.0 hole matched on 8 and given a new
												' diameter of 9 becomes a plain 9.0 hole. A blank
												' diameter box leaves it stepped.
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' A stepped hole matched on diameter and made
											' countersunk gets a positive angle. The countersunk
											' block has already run for this field, so the hole is
											' not processed there again in this pass.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' This explodes a stepped field whose diameter matched
											' exactly. The blind, threaded and slotted blocks
											' still test the values in ObjektBohrung.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR003.Checked = True Then
									' This is the inclusive range test for stepped holes. With Min
									' 6 and Max 8, diameters 6.0 through 8.0 match.
									If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' Range-matched stepped holes made countersunk take
											' the positive angle from the box, replacing their
											' negative one.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' A range-matched stepped hole made blind under
													' MODR006 takes its length from the depth box, and
													' the blind block can match it next.
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A range-matched stepped hole made threaded keeps its
											' diameter under MODR005, and the threaded block later
											' in this pass can match it.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' This explodes a range-matched stepped field. The
											' blind, threaded and slotted blocks still run on the
											' values held in ObjektBohrung.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								End If
							End If
						End If

						' Blind filter, for holes with MaximalLength > 0. Unlike the countersunk
						' and stepped blocks, the four filter options form one ElseIf chain, so
						' only the first checked option applies. A blind hole converted to
						' threaded here has MaximalLength 0 and ThreadedHole True. If the threaded
						' filter is also ticked, the threaded block below matches it again.
						If BoFiSack.Checked = True Then
							' Only a positive MaximalLength counts here. Threaded, countersunk or
							' stepped markers do not keep a hole out of this block, unlike in the
							' plain and threaded blocks.
							If ObjektBohrung.MaximalLength > 0.0 Then
								' MODR001 applies the change to every blind hole. Because this is
								' the head of an ElseIf chain, MODR002, MODR003 and MODR004 are
								' not tested when it is checked.
								If MODR001.Checked = True Then
									If MODC001.SelectedIndex = 0 Then
										' Under MODR001 this runs for every blind hole, whatever
										' its diameter or length, so with target 0 and MODR005
										' every blind hole in the selected parts becomes plain.
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' A blind hole made countersunk loses its length.
												' The countersunk block has already run for this
												' field, so the new countersink is not processed
												' again in this pass.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' The stepped block has also already run, so this
												' new stepped hole is not tested again in the same
												' pass.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										' Under MODR005, target 3 passes the depth to
										' setMaximalLength for every blind hole in the selection,
										' whatever its current length.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											' Under MODR006, a blind hole kept blind with depth 40
											' and new diameter 12 ends with MaximalLength 40.0 and
											' Diameter 12.0, replacing a stored length such as 25.
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' Under MODR006 the blind length and the new
												' diameter are written in the same step.
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										' Under MODR005, a blind hole made slotted keeps its
										' diameter and takes the depth as its axis distance, so
										' depth 20 gives AxisDistance 20.0.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												' A blind hole turned into a slot loses its blind
												' length. Because the threaded block runs first, the
												' slotted block later in this pass sees the new
												' AxisDistance.
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' This explodes every blind field under MODR001. The
										' length is read only for the match test under MODR004.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								ElseIf MODR002.Checked = True Then
									' The exact diameter test for blind holes. The blind length
									' plays no part in this comparison.
									If ObjektBohrung.Diameter = Durch Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													' A blind 12.0 hole matched by diameter and given a
													' new diameter of 14 becomes a plain 14.0 hole.
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' A blind hole matched by diameter and kept blind
													' under MODR006 gets both the new length and the new
													' diameter in one write-back.
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											' A diameter-matched blind hole turned into a slot
											' takes the depth as AxisDistance, and the slotted
											' block can match it later in this pass.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR003.Checked = True Then
									' The inclusive diameter range for blind holes. The blind
									' length is not compared.
									If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' Range-matched blind holes made countersunk all
											' receive the same depth and angle and lose their
											' blind length.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A range-matched blind hole made threaded has
											' MaximalLength 0 and ThreadedHole True, which the
											' threaded block, next in order, accepts.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR004.Checked = True Then
									' The axis-value option compares the blind length with
									' BoZuAchseV. The outer test already requires MaximalLength >
									' 0, so an empty or non-numeric box, read as 0.0, matches no
									' hole. The comparison is exact Double equality: a box value
									' of 12 matches a stored 12.0 but not 11.9999.
									If ObjektBohrung.MaximalLength = AchseBox Then
										' The match here depends on the blind length, not the
										' diameter. With 12 in the box, every blind hole with
										' MaximalLength 12.0 gets the target, whatever its
										' diameter.
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' Turning a matched blind hole plain sets
												' MaximalLength to 0, so the hole drops out of the
												' blind filter from here on.
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													' A blind hole matched on length 12 and made
													' countersunk with depth 2 and angle 90 ends with
													' MaximalLength 0.0, CounterSunkLength 2.0 and
													' CounterSunkSecond 90.0.
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											' A blind hole matched on its length and made stepped
											' loses the length and gets the negated angle. The
											' stepped block has already run, so the hole is not
											' processed there again in this pass.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' The new blind length replaces the one that was
													' just used for matching. As a result, a later run
													' with the same axis value no longer finds this hole
													' unless the length is unchanged.
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' Under MODR006, a match on length 12 with depth 30
													' and new diameter 16 ends with MaximalLength 30.0
													' and Diameter 16.0.
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A length-matched blind hole made threaded has only
											' ThreadedHole set afterwards, so the threaded block,
											' which runs next, can match it.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													' A blind hole matched on length and given depth 25
													' ends as a slot with AxisDistance 25.0, which the
													' slotted block can match later in this pass.
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' This explodes each blind field whose length equals
											' the axis box value exactly.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								End If
							End If
						End If

						' The empty branches come first, so a hole that is threaded but also
						' countersunk, stepped, blind or slotted is skipped here. Only the
						' countersunk, stepped, blind or slotted filter can reach it. This block
						' acts only on holes whose single set marker is ThreadedHole.
						If BoFiGewinde.Checked = True Then
							If ObjektBohrung.CounterSunkSecond > 0.0 Then
							ElseIf ObjektBohrung.CounterSunkSecond < 0.0 Then
							ElseIf ObjektBohrung.MaximalLength > 0.0 Then
							ElseIf ObjektBohrung.AxisDistance > 0.0 Then
							ElseIf ObjektBohrung.ThreadedHole = True Then
								' For threaded holes, as for plain ones, MODR004 is grouped with
								' MODR001. It applies the change to every threaded hole, and
								' BoZuAchseV is not read.
								If MODR001.Checked = True Or MODR004.Checked = True Then
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											' Turning a threaded hole plain clears ThreadedHole.
											' Because the plain block has already run for this
											' field, the hole is not handled again as plain in the
											' same pass.
											ObjektBohrung.ThreadedHole = False
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											If neuDmBox > 0.0 Then
												' A threaded 16.0 hole with a new diameter of 18
												' becomes a plain 18.0 hole with ThreadedHole False.
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												' Targets 0, 1, 2, 3 and 5 all set ThreadedHole to
												' False, so a threaded hole made countersunk here
												' loses its thread.
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										' A threaded hole made stepped loses its thread and gets
										' the negated angle. The stepped block has already run for
										' this field.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' A threaded hole made blind under MODR006 gets
												' MaximalLength from the depth box and loses the
												' thread.
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										If MODR005.Checked = True Then
											' This leaves ThreadedHole set with every other marker
											' cleared, which is exactly the state the threaded
											' filter accepts. A threaded hole processed again in
											' the same pass therefore ends up the same.
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											' This block accepts only holes whose other markers
											' are already zero or not positive, so the main
											' visible effect of MODR006 here is the new diameter.
											' CounterSunkLength, which no filter tests, is zeroed
											' as well.
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												' A threaded hole made into a slot loses its thread
												' and gets the axis distance from the depth box. The
												' slotted block, which runs last, can then match it.
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										oEdit.ExplodeHoleField(hfHandle)
									End If
								ElseIf MODR002.Checked = True Then
									' The exact diameter test for threaded holes, with no
									' tolerance.
									If ObjektBohrung.Diameter = Durch Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													' A threaded hole matched on diameter 12 and given a
													' new diameter of 10 becomes a plain 10.0 hole.
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A threaded hole matched on diameter and kept
											' threaded under MODR005 is written back at the same
											' diameter.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR003.Checked = True Then
									' The inclusive diameter range for threaded holes.
									If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A range-matched threaded hole kept threaded under
											' MODR005 is written back with its diameter unchanged
											' and its other markers set to zero.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											' A range-matched threaded hole given depth 15 becomes
											' a slot with AxisDistance 15.0 and no thread.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' This explodes a range-matched threaded field. Only
											' the slotted block still runs after it in this pass.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								End If
							End If
						End If

						' Slotted filter, for holes with AxisDistance > 0. This is the only block
						' that handles index 6, the slot rotation toggle. In all other blocks
						' index 6 leaves the hole unchanged. Like the blind block, the four filter
						' options form one ElseIf chain.
						If BoFiLang.Checked = True Then
							' Any positive AxisDistance counts, including one written earlier in
							' this pass by the plain, countersunk, stepped, blind or threaded
							' block.
							If ObjektBohrung.AxisDistance > 0.0 Then
								' MODR001 applies the change to every slotted hole found. The
								' other options further down this chain narrow the match by
								' diameter, range or axis distance.
								If MODR001.Checked = True Then
									If MODC001.SelectedIndex = 0 Then
										If MODR005.Checked = True Then
											ObjektBohrung.ThreadedHole = False
											' Turning a slotted hole into any other type clears
											' AxisDistance, so the slotted filter stops matching
											' it. A hole with a non-zero slot value cannot be
											' turned back into a plain hole through this block.
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True Then
											If neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 1 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												' A slot made countersunk has AxisDistance 0. The
												' countersunk block has already run, so the new
												' countersink is not revisited in this pass.
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 2 Then
										' A slot made stepped loses its axis distance and stores
										' the negated angle, so 45 becomes -45.0.
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = neuTiefeBox
												ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 3 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.setMaximalLength(neuTiefeBox)
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												' A slot made blind under MODR006 takes its length
												' from the depth box. The blind block has already
												' run for this field.
												ObjektBohrung.MaximalLength = neuTiefeBox
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
									ElseIf MODC001.SelectedIndex = 4 Then
										If MODR005.Checked = True Then
											' The threaded block has already run, so this is the
											' last change the hole gets in this pass.
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											ObjektBohrung.ThreadedHole = True
											ObjektBohrung.AxisDistance = 0.0
											ObjektBohrung.CounterSunkLength = 0.0
											ObjektBohrung.CounterSunkSecond = 0.0
											ObjektBohrung.MaximalLength = 0.0
											ObjektBohrung.Diameter = neuDmBox
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 5 Then
										If MODR005.Checked = True Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												' A slot kept as a slot gets a new axis distance
												' from the depth box, so a stored 25 becomes 40.
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
											If neuTiefeBox > 0.0 Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = neuTiefeBox
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										End If
										'Drehen
									ElseIf MODC001.SelectedIndex = 6 Then
										' Index 6 flips RotateSlottetHoles on each run instead of
										' setting a fixed value. Running the dialog twice on the
										' same holes therefore brings back the first state. The
										' two branches cover both Boolean values, so every matched
										' slotted hole is toggled and written back.
										If ObjektBohrung.RotateSlottetHoles = True Then
											' Only the rotation flag changes on this path.
											' Diameter, axis distance and the other drill values
											' are written back as they were read.
											ObjektBohrung.RotateSlottetHoles = False
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										ElseIf ObjektBohrung.RotateSlottetHoles = False Then
											ObjektBohrung.RotateSlottetHoles = True
											HoleField.DrillBasic = ObjektBohrung
											oEdit.HoleField(hfHandle) = HoleField
										End If
									ElseIf MODC001.SelectedIndex = 7 Then
										' This explodes every slotted field under MODR001. This is
										' the last block, so nothing else tests the field in this
										' pass.
										oEdit.ExplodeHoleField(hfHandle)
									End If
								ElseIf MODR002.Checked = True Then
									' The exact diameter test for slotted holes. The axis distance
									' is not compared on this path.
									If ObjektBohrung.Diameter = Durch Then
										' A slot of 18.0 with axis distance 50 matches a box value
										' of 18, whatever its axis distance.
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' A diameter-matched slot made countersunk loses its
											' axis distance and takes the depth and angle from the
											' boxes.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											' A diameter-matched slot made stepped stores the
											' negated angle and AxisDistance 0.0.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											' Under MODR005 the depth is passed to
											' setMaximalLength for a diameter-matched slot, and
											' its axis distance is cleared.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A diameter-matched slot made threaded keeps its
											' diameter and loses its axis distance under MODR005.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											' A diameter-matched slot kept as a slot gets the
											' depth as its new axis distance.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
											'Drehen
										ElseIf MODC001.SelectedIndex = 6 Then
											' Toggles rotation only for slotted holes whose
											' diameter equals BoZuDurchmV exactly.
											If ObjektBohrung.RotateSlottetHoles = True Then
												ObjektBohrung.RotateSlottetHoles = False
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf ObjektBohrung.RotateSlottetHoles = False Then
												ObjektBohrung.RotateSlottetHoles = True
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR003.Checked = True Then
									' The inclusive diameter range for slotted holes. The slot
									' axis distance is not compared.
									If MinBox <= ObjektBohrung.Diameter And ObjektBohrung.Diameter <= MaxBox Then
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													' A range-matched slot of 14.0 in range 10 to 20,
													' made plain with a new diameter of 16, loses its
													' axis distance and becomes a plain 16.0 hole.
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											' Range-matched slots made countersunk all receive the
											' same depth and angle and lose their axis distance.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											' Range-matched slots made stepped store the negated
											' angle, so 30 becomes -30.0 on each of them.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' Range-matched slots made threaded keep their own
											' diameters under MODR005.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											' Every slot in the range gets the same new axis
											' distance from the depth box.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
											'Drehen
										ElseIf MODC001.SelectedIndex = 6 Then
											' Toggles rotation for slotted holes whose diameter
											' lies in the inclusive range.
											If ObjektBohrung.RotateSlottetHoles = True Then
												ObjektBohrung.RotateSlottetHoles = False
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf ObjektBohrung.RotateSlottetHoles = False Then
												ObjektBohrung.RotateSlottetHoles = True
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								ElseIf MODR004.Checked = True Then
									' The axis-value option compares the slot axis distance with
									' BoZuAchseV, using exact Double equality. A box value of 30
									' matches only holes with AxisDistance 30.0. An empty box
									' matches none, because the outer test needs AxisDistance > 0.
									If ObjektBohrung.AxisDistance = AchseBox Then
										' All targets stay open after an axis match, including
										' rotation (6) and explode (7). Only the match rule
										' differs from MODR001.
										If MODC001.SelectedIndex = 0 Then
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = False
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True Then
												If neuDmBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 1 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													' A slot matched on axis distance 30 and made
													' countersunk stores the new depth and angle, with
													' AxisDistance 0.0.
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 2 Then
											' A slot matched on its axis distance and made stepped
											' stores the negated angle and clears the axis
											' distance that was matched.
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 And neuWinkelBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = neuTiefeBox
													ObjektBohrung.CounterSunkSecond = neuWinkelBox * -1.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 3 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.setMaximalLength(neuTiefeBox)
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													ObjektBohrung.AxisDistance = 0.0
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													' A slot matched on its axis distance and made blind
													' under MODR006 takes MaximalLength from the depth
													' box and gets the new diameter.
													ObjektBohrung.MaximalLength = neuTiefeBox
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
										ElseIf MODC001.SelectedIndex = 4 Then
											' A slot matched on its axis distance and made
											' threaded loses that distance, so it no longer
											' matches the same box value.
											If MODR005.Checked = True Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												ObjektBohrung.ThreadedHole = True
												ObjektBohrung.AxisDistance = 0.0
												ObjektBohrung.CounterSunkLength = 0.0
												ObjektBohrung.CounterSunkSecond = 0.0
												ObjektBohrung.MaximalLength = 0.0
												ObjektBohrung.Diameter = neuDmBox
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 5 Then
											If MODR005.Checked = True Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													' The new axis distance replaces the value that was
													' just matched. A later run needs the new value in
													' BoZuAchseV to find this hole again.
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											ElseIf MODR006.Checked = True And neuDmBox > 0.0 Then
												If neuTiefeBox > 0.0 Then
													ObjektBohrung.ThreadedHole = False
													' Under MODR006, a slot matched on 30 with depth 45
													' and new diameter 18 ends with AxisDistance 45.0
													' and Diameter 18.0.
													ObjektBohrung.AxisDistance = neuTiefeBox
													ObjektBohrung.CounterSunkLength = 0.0
													ObjektBohrung.CounterSunkSecond = 0.0
													ObjektBohrung.MaximalLength = 0.0
													ObjektBohrung.Diameter = neuDmBox
													HoleField.DrillBasic = ObjektBohrung
													oEdit.HoleField(hfHandle) = HoleField
												End If
											End If
											'Drehen
										ElseIf MODC001.SelectedIndex = 6 Then
											' Toggles rotation only for slotted holes whose
											' AxisDistance equals BoZuAchseV exactly.
											If ObjektBohrung.RotateSlottetHoles = True Then
												ObjektBohrung.RotateSlottetHoles = False
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											ElseIf ObjektBohrung.RotateSlottetHoles = False Then
												ObjektBohrung.RotateSlottetHoles = True
												HoleField.DrillBasic = ObjektBohrung
												oEdit.HoleField(hfHandle) = HoleField
											End If
										ElseIf MODC001.SelectedIndex = 7 Then
											' A field exploded here has passed through all six
											' blocks for this pass. The loop then moves on to the
											' next hole field number.
											oEdit.ExplodeHoleField(hfHandle)
										End If
									End If
								End If
							End If
						End If

					Next i
				End If
			Next Index
		End If


		' The dialog closes once every selected part has been processed, also when no part had
		' hole fields or no hole matched.
		Me.Close()
	End Sub
End Class
End Namespace
