' Static helpers for journal entries: status changes and notes on diagnoses, discovery of
' IJournalSchema types in the DLLs beside the executable, matching a schema type to an entry, a
' combined tooth grid of score texts, and menu items, buttons and descriptors built from the
' "knapTilSkema" keyword. Each keyword item's Value is a comma-separated list whose first trimmed
' element is the schema's SKS code, used as the Tag of the created controls and as the lookup key.
' The nested LaunchQuickSchema does all of its work in its constructor. It either reopens the
' newest matching result or creates a diagnosis and an intervention and launches a module with the
' OnModID callback. That callback reads the CBM, II, DI and _SchemaDefinitionSKSKode fields set
' earlier, so those fields must stay populated until the module completes.
#Region " Imports "

Imports PrireRel.CybeTor.Data
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Framework
Imports PrireRel.Journal
Imports PrireRel.Interfaces
Imports PrireRel.General
Imports PrireRel.CybeTor.Journal.BM
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Journal
Imports PrireRel.CybeTor.Journal.BM.Model
Imports System.Reflection
Imports System.AppDomain

#End Region

Public Class JournalUtils

       ''' <summary>
       ''' Shared by the static methods and by the nested class, which logs through it in
       ''' SelectJournal.
       ''' </summary>
       Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

	''' <summary>
	''' Builds one new, status-only entry per input, copying only the diagnosis class id, diagnosis
	''' gepj id and patient id, then sends the whole batch in a single SetStatus call. Every element
	''' must be a JournalEntryObject, or the For Each cast throws. An empty list still reaches
	''' SetStatus, as an empty batch.
	''' </summary>
	Public Shared Sub ChangeStatusOnDiagnose(ByVal AL As ArrayList, ByVal NewStatus As String)
		Dim JEM As PrireRel.Journal.JournalEntryManager = DataManagerFactory.JournalEntryDataManager
		Dim ALofStatusJEO As New ArrayList
		Dim JEO As JournalEntryObject
		For Each JEO In AL
			Dim JEONewStatus As New JournalEntryObject
			JEONewStatus.DiagnosisClassId = JEO.DiagnosisClassId
			JEONewStatus.DiagnosisGepjId = JEO.DiagnosisGepjId
			' Read once per entry, so the documented and decided stamps of one entry are equal,
			' while different entries may get different times.
			Dim DateNow As DateTime = Now
			JEONewStatus.DiagnosisStatusDocumented = DateNow
			JEONewStatus.DiagnosisStatusDocumentedBy = PrireRel.Framework.Statics.TMCUser.UserId
			JEONewStatus.DiagnosisStatusDecided = DateNow
			' The decider is the current decider from Statics, unlike SetSequenceStatus, which
			' takes it as a parameter.
			JEONewStatus.DiagnosisStatusDecidedBy = PrireRel.Framework.Statics.CurrentDecider.UserId
			JEONewStatus.PatientId = JEO.PatientId
			JEONewStatus.DiagnosisStatusClassId = NewStatus
			ALofStatusJEO.Add(JEONewStatus)
		Next
		JEM.SetStatus(ALofStatusJEO)
	End Sub

	''' <summary>
	''' Wraps the single entry in a one-element list so both overloads share the same batch path.
	''' </summary>
	Public Shared Sub ChangeStatusOnDiagnose(ByVal JEO As JournalEntryObject, ByVal NewStatus As String)
		ChangeStatusOnDiagnose(New ArrayList() From {JEO}, NewStatus)
	End Sub

	''' <summary>
	''' Sets Note on the object returned by Clone, not on JEO, and passes that object to
	''' AddJournalNoteToDiag.
	''' </summary>
	Public Shared Sub AppendNoteToDiagnose(ByVal JEO As JournalEntryObject, ByVal Note As String)
		Dim JEM As CybeTor.Journal.BM.Backend.JournalEntryManager = DataManagerFactory.JournalEntryDataManager
		Dim JEO2 As JournalEntryObject = JEO.Clone()
		JEO2.Note = Note
		JEM.AddJournalNoteToDiag(JEO2)
	End Sub

       ''' <summary>
       ''' Scans the executable's folder for DLLs, loads each one into the current domain and
       ''' collects every non-abstract type that implements IJournalSchema. A file whose load or
       ''' GetTypes call throws is logged at debug level and skipped; nothing from it is added,
       ''' because GetTypes fails before the loop starts. Returns Nothing when the search yields no
       ''' files, and an empty list when files exist but none holds a schema.
       ''' </summary>
       Public Shared Function GetJournalSchemes() As List(Of System.Type)
           Dim schemas As List(Of System.Type) = New List(Of System.Type)()

           ' Ends with the directory separator, so the value is a folder prefix such as "C:\App\".
           Dim runningpath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & System.IO.Path.DirectorySeparatorChar


           Dim fileNames As ArrayList = Main.LORVAFENTools.DirSearch(runningpath, "*.dll")

           If fileNames IsNot Nothing AndAlso fileNames.Count <> 0 Then

               For Each Filename As String In fileNames
                   ' Takes the text after the last backslash, so
                   ' "C:\App\CrystalDecisions.Shared.dll" becomes "CrystalDecisions.Shared.dll"
                   ' and is skipped.
                   If Not Filename.Substring(Filename.LastIndexOf("\") + 1).StartsWith("CrystalDecisions") Then


                       Try
                           Dim a As System.Reflection.Assembly = System.Reflection.Assembly.LoadFile(Filename)
                           If a IsNot Nothing Then
                               For Each thisType As Type In a.GetTypes()
                                   For Each implementedInterface As Type In thisType.GetInterfaces()
                                       ' GetInterfaces also returns inherited interfaces, so a
                                       ' type that gets IJournalSchema through a base class or a
                                       ' derived interface is collected too.
                                       If implementedInterface.Equals(GetType(IJournalSchema)) AndAlso Not thisType.IsAbstract Then
                                           schemas.Add(thisType)
                                       End If
                                   Next
                               Next
                           End If


                       Catch ex As Exception
                           log.Debug("unable to load  dll : " + Filename + " ex=" + ex.Message, ex)
                       End Try
                   Else
                       log.Debug("Skipped file '" + Filename + "' when searching for journal schemes...")
                   End If
               Next

               Return schemas
           End If
           Return Nothing

       End Function

	''' <summary>
	''' Probes each DLL in a temporary AppDomain and stops at the first type that implements
	''' IJournalSchema. A matching file is then loaded into the current domain with LoadFile, and
	''' every implementing type is added, abstract ones included. GetTypes is outside the inner Try,
	''' so an exception there ends the whole search and propagates after the Finally has unloaded
	''' the domain.
	''' </summary>
	Public Shared Function GetJournalSchemesOLD() As ArrayList
		' Cuts the path at the last backslash and appends one, giving the folder with a trailing
		' "\".
		Dim runningpath As String = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\")) & "\"
		Dim dummyDomain As AppDomain = AppDomain.CreateDomain("DummyDomain")
		Dim fileNames As ArrayList = Main.LORVAFENTools.DirSearch(runningpath, "*.dll")
		Dim filter As ArrayList = New ArrayList()
		Try

		For Each Filename As String In fileNames

			Dim result As Boolean = False

			Dim a As System.Reflection.Assembly = Nothing
			Try
				' A failed load leaves a as Nothing, so the file is only logged and skipped.
				a = dummyDomain.Load(Filename)
			Catch ex As Exception
				log.Debug("unable to load  dll : " + Filename + " ex=" + ex.Message, ex)
			End Try

			If a IsNot Nothing Then
                   ' The result flag, together with the inner Exit For, leaves both loops at the
                   ' first implementing type.
                   For Each thisType As Type In a.GetTypes()
                       For Each implementedInterface As Type In thisType.GetInterfaces()
                           If implementedInterface.Equals(GetType(IJournalSchema)) Then
                               result = True
                               Exit For
                           End If
					Next
                       If result Then ' Break here.
                           Exit For
                       End If
				Next

				If result Then
					log.Debug("using dll as schema resource : " + Filename)

                       ' Loaded again into the current domain, because the probe domain is
                       ' unloaded in the Finally and its types cannot be returned.
                       a = System.Reflection.Assembly.LoadFile(Filename)

                       For Each thisType As Type In a.GetTypes()

                           For Each implementedInterface As Type In thisType.GetInterfaces()
                               If implementedInterface.Equals(GetType(IJournalSchema)) Then
                                   log.Debug("a schema was found, classname=" + thisType.Name)

                                   filter.Add(thisType)
                               End If
                           Next

                       Next

                   End If
			End If
		Next

		Finally
		' Runs even when the loop throws, so the temporary domain is always unloaded.
		AppDomain.Unload(dummyDomain)
		End Try

		Return filter
	End Function

	''' <summary>
	''' Creates and disposes one instance of every registered schema type until one matches, so
	''' each type needs a parameterless constructor. The first match in Main.LORVAFENJournalSchemes
	''' order wins.
	''' </summary>
	Public Shared Function GetSchemaType(ByVal JEO As JournalEntryObject) As Type
		' A Nothing entry produces a message box and a Nothing result rather than an exception.
		If JEO Is Nothing Then
			MsgBox("can not search for schema type when JEO is nothing!")
			Return Nothing
		End If
		For Each schemaType As Type In Main.LORVAFENJournalSchemes
			Dim schemaInstance As IJournalSchema = Activator.CreateInstance(schemaType)
			' A match needs the fresh instance's own JournalEntryObject and its
			' InterventionClassId to be set and equal to JEO's. An instance with no entry object
			' never matches.
			If schemaInstance.JournalEntryObject IsNot Nothing AndAlso schemaInstance.JournalEntryObject.InterventionClassId IsNot Nothing AndAlso schemaInstance.JournalEntryObject.InterventionClassId = JEO.InterventionClassId Then
				schemaInstance.Dispose()
				Return schemaType
			End If
			' Disposed on both paths, so no probe instance outlives the call.
			schemaInstance.Dispose()
		Next
		Return Nothing
	End Function

       ''' <summary>
       ''' Filters the entries in three passes, splits them into upper and lower jaw, sorts each by
       ''' date, and fills a grid for each jaw with the status and then the score codes in the fixed
       ''' order shown. Returns a single 32-row by 6-column grid: the lower jaw in rows 0 to 15 and
       ''' the upper jaw in rows 16 to 31.
       ''' </summary>
       Public Shared Function GenerateScorTextsFromJournalEntries(JL As JournalEntryObject()) As String(,)
           JL = PrireRel.Journal.JournalHelper.FilterRelevant(JL)
           JL = PrireRel.Journal.JournalHelper.FilterMilkStuff(JL)
           JL = PrireRel.Journal.JournalHelper.FilterInvalidStuff(JL)

           Dim JLUpperJaw As JournalEntryObject() = PrireRel.Journal.JournalHelper.FilterUpperJaw(JL)
           Dim JLLowerJaw As JournalEntryObject() = PrireRel.Journal.JournalHelper.FilterLowerJaw(JL)

           ' Both subsets are date-sorted before any fill, so the fill helpers see entries in date
           ' order.
           Array.Sort(JLUpperJaw, New JournalEntryDateComparer())
           Array.Sort(JLLowerJaw, New JournalEntryDateComparer())

           ' VB bounds are inclusive: (15, 5) gives 16 rows by 6 columns and (31, 5) gives 32 rows
           ' by 6 columns.
           Dim GridUpperJaw(15, 5) As String
           Dim GridLowerJaw(31, 5) As String

           PrireRel.Journal.JournalHelper.FillGridTandStatus(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridTandStatus(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode5(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode5(GridLowerJaw, JLLowerJaw)


           PrireRel.Journal.JournalHelper.FillGridScorCode3(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode3(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode4(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode4(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode6(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode6(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode7(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode7(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode8(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode8(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode9(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode9(GridLowerJaw, JLLowerJaw)


           PrireRel.Journal.JournalHelper.FillGridScorCode0(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode0(GridLowerJaw, JLLowerJaw)


           PrireRel.Journal.JournalHelper.FillGridScorCode1(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode1(GridLowerJaw, JLLowerJaw)

           PrireRel.Journal.JournalHelper.FillGridScorCode2(GridUpperJaw, JLUpperJaw)
           PrireRel.Journal.JournalHelper.FillGridScorCode2(GridLowerJaw, JLLowerJaw)

           ' Upper row i lands on combined row 16 + i, so row 0 goes to 16 and row 15 goes to 31.
           ' Anything the lower-jaw fills wrote into rows 16 to 31 is overwritten.
           For i As Integer = 0 To 15
               For y As Integer = 0 To 5
                   GridLowerJaw(16 + i, y) = GridUpperJaw(i, y)
               Next
           Next

           Return GridLowerJaw
       End Function

	''' <summary>
	''' Sends one status-only entry for the intervention, carrying only the patient id and the
	''' intervention gepj id from JEO. Decided-by is the DeciderId argument, and documented-by is
	''' the current TMC user.
	''' </summary>
	Public Shared Sub SetSequenceStatus(ByVal DeciderId As Integer, ByVal newStatus As String, ByVal JEO As JournalEntryObject)

		Dim sqr As CybeTor.Journal.BM.Backend.JournalEntryManager = DataManagerFactory.JournalEntryDataManager

		Dim JEO2 As New JournalEntryObject()

		JEO2.PatientId = JEO.PatientId
		JEO2.InterventionGepjId = JEO.InterventionGepjId
           JEO2.InterventionStatusDecidedBy = DeciderId
           JEO2.InterventionStatusDocumentedBy = PrireRel.Framework.Statics.TMCUser.UserId
		' Now is read twice, so the decided and documented stamps can differ slightly.
		JEO2.InterventionStatusDecided = Now
		JEO2.InterventionStatusDocumented = Now
		JEO2.InterventionStatusClassId = newStatus

		sqr.SetStatus(JEO2)

	End Sub

	''' <summary>
	''' Appends one numbered TaggedMenuItem per keyword item to funkMenu and returns the same items
	''' as an array. The separator is added only when the keyword has items, so an empty keyword
	''' leaves the menu unchanged and returns an empty array.
	''' </summary>
	Public Shared Function AppendQuickSchemaMenuItems(ByVal funkMenu As Windows.Forms.MenuItem) As TaggedMenuItem()
		Dim ret As New ArrayList

           Dim kw As Keyword = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema")

           If kw.Items.Count > 0 Then
               funkMenu.MenuItems.Add("-")
           End If

		Dim itemCounter As Integer = 1


		Dim sortedItems As List(Of KeywordItem) = New List(Of KeywordItem)
		' Sorts the keyword's own list in place, so sortedItems is that same list and its order
		' persists on kw.
		kw.Items.Sort(New KeywordItemComparer())
		sortedItems = kw.Items
		For Each itm As KeywordItem In sortedItems

			Dim values As ArrayList = New ArrayList(itm.Value.Split(","))
			Dim trimmedValues As ArrayList = New ArrayList
			For Each value As String In values
				trimmedValues.Add(value.Trim)
			Next
			Dim tmi As New TaggedMenuItem

			' The counter starts at 1, giving access keys "&1. " through "&9. ". The tenth and
			' later items show their text with no number.
			If itemCounter < 10 Then
				tmi.Text = "&" + itemCounter.ToString + ". " + itm.Text
			Else
				tmi.Text = itm.Text
			End If
			itemCounter += 1

			' For a Value of "A , B , C , D" the tag is "A".
			tmi.Tag = trimmedValues.Item(0)

			funkMenu.MenuItems.Add(tmi)
			ret.Add(tmi)

		Next
		Return ret.ToArray(GetType(TaggedMenuItem))
	End Function

       ''' <summary>
       ''' Turns every keyword item into a SchemaClassDescriptor built from value 0, the item text,
       ''' and values 1, 2 and 3; extra values are ignored. A missing keyword, or any item with
       ''' fewer than four values, throws. For example, "a,b,c" has a count of 3 and throws, while
       ''' "a,b,c,d" passes.
       ''' </summary>
       Public Shared Function GetJournalDescriptions() As List(Of CybeTor.Journal.BM.SchemaClassDescriptor)
           Dim ret As New List(Of CybeTor.Journal.BM.SchemaClassDescriptor)
           'SchemaClassDescriptor
           Dim kw As Keyword = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema")

           If kw Is Nothing Then
               Throw New Exception("'knapTilSkema' nøgleord mangler. Kontakt en administrator.")
           End If

           Dim sortedItems As List(Of KeywordItem) = New List(Of KeywordItem)
           kw.Items.Sort(New KeywordItemComparer())
           sortedItems = kw.Items
           For Each itm As KeywordItem In sortedItems

               Dim values As ArrayList = New ArrayList(itm.Value.Split(","))
               Dim trimmedValues As ArrayList = New ArrayList
               For Each value As String In values
                   trimmedValues.Add(value.Trim)
               Next

               If trimmedValues.Count <= 3 Then
                   Throw New Exception("Der er fejl i et 'knapTilSkema' nøgleord. Kontakt en administrator.")
               End If

               ret.Add(New SchemaClassDescriptor(trimmedValues(0).ToString, itm.Text, trimmedValues(1).ToString, trimmedValues(2).ToString, trimmedValues(3).ToString))
           Next
           Return ret
       End Function

	''' <summary>
	''' Creates one unparented button per keyword item in sorted order, with the text cut to 10
	''' characters and the Tag set to the first value. A 14-character text shows only its first 10
	''' characters. Placing the buttons in a container is left to the caller.
	''' </summary>
	Public Shared Function AddQuickSchemaButtons() As PrireRel.Controls.Button()
		Dim ret As New ArrayList

		Dim kw As Keyword = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema")
           Dim sortedItems As List(Of KeywordItem) = New List(Of KeywordItem)
		kw.Items.Sort(New KeywordItemComparer())
		sortedItems = kw.Items
		For Each itm As KeywordItem In sortedItems

			Dim values As ArrayList = New ArrayList(itm.Value.Split(","))
			Dim trimmedValues As ArrayList = New ArrayList
			For Each value As String In values
				trimmedValues.Add(value.Trim)
			Next
			Dim btn As New PrireRel.Controls.Button
               If itm.Text.Length <= 10 Then
                   btn.Text = itm.Text
               Else
                   btn.Text = itm.Text.Substring(0, 10)
               End If

			btn.Tag = trimmedValues.Item(0)
			ret.Add(btn)
		Next
		Return ret.ToArray(GetType(PrireRel.Controls.Button))
	End Function


	''' <summary>
	''' Launches function "M511" with the patient, looked up through UIPLinker, as the only
	''' argument.
	''' </summary>
	Public Shared Sub OpretNyJournal(ByVal PatientEntityId As Integer)
		Dim FA As New FunctionArguments
		FA.Add("patientObject", Framework.Statics.UIPLinker.GetPatient(PatientEntityId))

		Dim LFEA As New LaunchFunctionEventAgrs("M511", FA)
		Framework.Statics.UIPLinker.LaunchUIP(LFEA)
	End Sub


	''' <summary>
	''' All work happens in the constructor, so creating an instance performs the launch. The fields
	''' keep the state that the OnModID callback reads after the launched module completes.
	''' </summary>
	Public Class LaunchQuickSchema

		''' <summary>
		''' Finds the schema definition by SKS code, taking the first hit. If an active intervention
		''' already has a result with that code, the newest one is reopened. Otherwise the keyword
		''' table is validated, a journal diagnosis is selected or created, and a new schema is
		''' opened. Each failure shows a message box and returns without throwing.
		''' </summary>
		Public Sub New(ByVal PatientEntityId As Integer, ByVal SchemaDefinitionSKSKode As String)
               _PatientEntityId = PatientEntityId
               _SchemaDefinitionSKSKode = SchemaDefinitionSKSKode

               Dim EntityIdSKS As New SingleFieldFilter("sKSKode", SchemaDefinitionSKSKode)
               Dim SDODL As DataList = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(EntityIdSKS)
               Dim patient As Interfaces.IPatient
               If SDODL.Count > 0 Then
                   SDO = SDODL.First

                   Dim journalEntryManager As CybeTor.Journal.BM.Backend.JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager

                   'Test der tjekker om denne patient allerede har datafloen med denne SKS
                   patient = DirectCast(DataManagerFactory.PatientDataManager.GetObjectByID(PatientEntityId.ToString), Interfaces.IPatient)

                   ' CBM is built for this patient here, and every later method of the class
                   ' relies on it.
                   CBM = CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(patient)


                   Dim foundResultList As ArrayList = New ArrayList
                   For Each intervention As InterventionItem In CBM.Interventions


                       ' Interventions that are stopped, or whose department journal is stopped,
                       ' are ignored, so their results are never reopened.
                       If Not IsDepartmentJournalStopped(intervention) AndAlso
                                  Not CybeTor.Journal.JournalHelper.IsInterventionStoppedSCHEMAMANAGER(intervention) Then

                           For Each res As ResultItem In intervention.Results

                               If res.SKSCode = SchemaDefinitionSKSKode Then
                                   foundResultList.Add(res)
                               End If
                           Next
                       End If

                   Next
                   ' Sorter puts the newest Documented date first, so element 0 is the most recent
                   ' matching result.
                   If foundResultList.Count > 0 Then
                       foundResultList.Sort(New Sorter)
                       'Vi har fundet skemaer, der matcher sksKode. Vi skal nu bruge ændrings datoen til at sortere listen.
                       'fælles for skemaer er opfyldt, hvis sortering og modul-nummer er ens.
                       OpenExistingSchema(DirectCast(foundResultList(0), ResultItem))
                       Exit Sub
                   End If
                   'Finder ud af hvilken journal du vil oprette denne scheman i
                   'Du kan også vælge ikke at oprette et forløb:
                   Dim kw As Keyword = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema")
                   Dim keyWordTable As Hashtable = New Hashtable

                   ' Validates every keyword item, not only the requested one, so a single bad
                   ' item blocks all launches. For each item the duplicate check runs before the
                   ' count check.
                   For Each itm As KeywordItem In kw.Items

                       Dim values As ArrayList = New ArrayList(itm.Value.Split(","))
                       Dim trimmedValues As ArrayList = New ArrayList
                       For Each value As String In values
                           trimmedValues.Add(value.Trim)
                       Next

                       Dim key As Object = trimmedValues(0)

                       If keyWordTable.Contains(key) Then
                           Windows.Forms.MessageBox.Show("Der er oprettet to eller flere nøgleord, som defininrer det samme skema (knapTilSkema). SKSCode: " + key.ToString)
                           Exit Sub
                       Else
                           keyWordTable.Add(key, trimmedValues)
                       End If

                       'to værdier + skema definitionerne skskode, diagnose skskode og intervention skskode.
                       If trimmedValues.Count <= 3 Then
                           Windows.Forms.MessageBox.Show("Der er fejl i et 'knapTilSkema' nøgleord. Kontakt en administrator.")
                           Exit Sub
                       End If
                   Next
                   ' Value 1 selects the journal, value 2 becomes the new diagnosis code and value
                   ' 3 becomes the intervention code.
                   If keyWordTable.Contains(SchemaDefinitionSKSKode) Then

                       Dim trimmedValues As ArrayList = CType(keyWordTable.Item(SchemaDefinitionSKSKode), ArrayList)
                       Dim DiagnoseItemJournal As CybeTor.Journal.BM.Model.DiagnoseItem = SelectJournal(trimmedValues(1).ToString)
                       OpenNewSchema(DiagnoseItemJournal, trimmedValues(2).ToString, trimmedValues(3).ToString)

                   Else
                       Windows.Forms.MessageBox.Show("Skemaet '" + SchemaDefinitionSKSKode + "' blev ikke fundet. Fejlen skal rettes i nøgleordstabellen under 'knapTilSkema'.")
                       Exit Sub
                   End If
               Else
                   Windows.Forms.MessageBox.Show("Skema med skskode " + SchemaDefinitionSKSKode + " findes ikke.")
               End If

           End Sub
		''' <summary>
		''' Set only when a definition is found, and used by both open methods to choose the module.
		''' </summary>
		Private SDO As SchemaDefinitionObject
           Private CBM As CybeTor.Journal.BM.ContinuationBusinessManager
		''' <summary>
		''' II and DI are set only by OpenNewSchema, and OnModID invalidates them when no result was
		''' saved.
		''' </summary>
		Private II As InterventionItem
		Private DI As DiagnoseItem

           ''' <summary>
           ''' Kept for the patient argument and for OnModID's result search, which runs after the
           ''' constructor has returned.
           ''' </summary>
           Private _PatientEntityId As Integer
           Private _SchemaDefinitionSKSKode As String

		''' <summary>
		''' Refreshes CBM, then picks the diagnosis with the given code and status "TMTABA01" whose
		''' documented date is latest. If there is none, it creates one at location reference 313
		''' within an Edit/Commit pair. On any exception it logs, cancels a pending edit, shows a
		''' message and returns Nothing, which OpenNewSchema reports as a separate message.
		''' </summary>
		Private Function SelectJournal(ByVal SKSKode As String) As DiagnoseItem
			Try
				CBM.refresh(False)

				Dim tmpDI As DiagnoseItem = Nothing
				For Each item In CBM.Diagnoses
					'Hvis det er en åbendiagnose
                       If CType(item, CybeTor.Journal.BM.Model.DiagnoseItem).SKSCode = SKSKode AndAlso
                    CType(item, CybeTor.Journal.BM.Model.DiagnoseItem).Status.SKScode = "TMTABA01" Then


                           If Not tmpDI Is Nothing Then

                               ' Only the Date part is compared and the test is strict, so for two
                               ' entries from the same day the one met first is kept.
                               If CType(item, CybeTor.Journal.BM.Model.DiagnoseItem).Status.Documented.Date.CompareTo(tmpDI.Status.Documented.Date) > 0 Then
                                   tmpDI = CType(item, CybeTor.Journal.BM.Model.DiagnoseItem)
                               End If

                           Else
                               tmpDI = CType(item, CybeTor.Journal.BM.Model.DiagnoseItem)
                           End If
					End If
				Next

				If tmpDI Is Nothing Then
					'we should create a new journal
					CBM.Edit()
					tmpDI = CBM.createDiagnoseItem(SKSKode, New CybeTor.Journal.BM.Model.LocationReference(313))
					tmpDI.Status.SKScode = "TMTABA01"
					CBM.Commit()
				End If
				Return tmpDI
			Catch ex As Exception
				log.Fatal("Unable to create journal with SKSCode " + SKSKode, ex)
				If CBM.InEditMode Then
					CBM.Cancel()
				End If
				MsgBox("Journalen blev ikke oprettet....")
				Return Nothing
			End Try
		End Function
		''' <summary>
		''' Returns the first intervention whose Results contains RI, or Nothing when none does.
		''' </summary>
		Private Function GetInterventionFromSchema(ByVal RI As ResultItem) As InterventionItem
			'' find the result object
			For Each interv As InterventionItem In CBM.Interventions
                   If interv.Results.Contains(RI) Then
                       Return interv
                   End If
			Next
			Return Nothing
		End Function
		''' <summary>
		''' Dynamic schemas always use module "M4008"; others need their own module number, or the
		''' method stops with a message. Unlike OpenNewSchema, it passes the existing result and
		''' registers no completion callback.
		''' </summary>
		Private Sub OpenExistingSchema(ByVal RI As ResultItem)
               Dim ModID As String

               If SDO.IsDynamic Then
                   ModID = "M4008"
               Else
                   ModID = SDO.ModuleNumber

                   If ModID Is Nothing OrElse ModID.Length = 0 Then
                       MsgBox("Det ""ikke dynamiske skema"" har ikke noget modul nummer.")
                       Exit Sub
                   End If
               End If

               Dim FA As New FunctionArguments
			FA.Add("interventionItem", GetInterventionFromSchema(RI))
			FA.Add("resultItem", RI)
			FA.Add("schemaDefinitionObject", SDO)
			FA.Add("patientObject", Framework.Statics.UIPLinker.GetPatient(_PatientEntityId))
               Dim LFEA As New LaunchFunctionEventAgrs(ModID, FA)
               Framework.Statics.UIPLinker.LaunchUIP(LFEA)
           End Sub
           ''' <summary>
           ''' Needs a non-null, open journal diagnosis. In one edit it creates a child diagnosis
           ''' under the journal (priority 2, status "TMTABA01") and an intervention at the same
           ''' location (status "TMTABB10") linked to it. Only after a successful commit is the
           ''' module launched with OnModID as its callback.
           ''' </summary>
           Private Sub OpenNewSchema(ByVal JournalDiagnoseItem As DiagnoseItem, ByVal diagnoseSKS As String, ByVal interventionSKS As String)
               If JournalDiagnoseItem IsNot Nothing Then
                   If IsJournalOpen(JournalDiagnoseItem) Then

                       Dim success As Boolean = True
                       Try
                           CBM.Edit()

                           DI = CBM.createDiagnoseItem(diagnoseSKS, New CybeTor.Journal.BM.Model.LocationReference(313), JournalDiagnoseItem)
                           DI.Status.Priority = 2
                           DI.Status.SKScode = "TMTABA01"

                           II = CBM.createInterventionItem
                           II.SKSCode = interventionSKS
                           II.Location = DI.Location

                           DI.Interventions.Add(II)

                           II.Status.SKScode = "TMTABB10"

                           CBM.Commit()

                       Catch ex As Exception
                           success = False
                           If CBM.InEditMode Then
                               CBM.Cancel()
                           End If
                       End Try
                       If success Then
                           Dim ModID As String

                           If SDO.IsDynamic Then
                               ModID = "M4008"
                           Else
                               ModID = SDO.ModuleNumber
                               If ModID Is Nothing OrElse ModID.Length = 0 Then
                                   MsgBox("Det ""ikke dynamiske skema"" har ikke noget modul nummer.")
                                   Exit Sub
                               End If
                           End If

                           Dim FA As New FunctionArguments
                           ' No resultItem is passed, unlike OpenExistingSchema, because no result
                           ' exists yet for the new intervention.
                           FA.Add("interventionItem", II)

                           FA.Add("schemaDefinitionObject", SDO)
                           FA.Add("patientObject", Framework.Statics.UIPLinker.GetPatient(_PatientEntityId))

                           Dim LFEA As New LaunchFunctionEventAgrs(ModID, True, New Delegates.UIPCallBackDelegate(AddressOf OnModID), FA)
                           Framework.Statics.UIPLinker.LaunchUIP(LFEA)
                       Else
                           MsgBox("Det var ikke muligt at oprette en diagnose og intervention til det nye skema i journalen")
                           Exit Sub
                       End If
                   Else
                       MsgBox("Det er ikke muligt at oprette skemaet på en lukket journal.")
                   End If
               Else
                   MsgBox("Skemaet blev ikke oprettet! JournalDiagnoseItem var NULL!")
               End If
           End Sub

           ''' <summary>
           ''' Runs when the launched module completes. It searches CBM's interventions, without
           ''' refreshing, for results with the schema code. If it finds none, it invalidates the
           ''' intervention and diagnosis that OpenNewSchema created, so an abandoned schema leaves
           ''' no empty items behind.
           ''' </summary>
           Public Sub OnModID(ByVal E As FunctionCompleteEventArgs)
               'Hvis der ikke er blevet oprettet et skema.. fjern diagnosen og interventionen.
               'Det er i praksis ikke muligt at sige om skemaer er oprettet. Vi tester om antallet er 0. Hvis det er 0, test om det er 1, vi fjerner det ikke....
               'Vi er ikke i tvivl da kun et skema kan startes op af gangen.
               Dim ALResults As ArrayList = New ArrayList
               Dim intervention As InterventionItem
               For Each intervention In CBM.Interventions
                   If Not CybeTor.Journal.JournalHelper.IsInterventionStoppedSCHEMAMANAGER(intervention) Then
                       Dim res As ResultItem
                       For Each res In intervention.Results
                           If res.SKSCode = _SchemaDefinitionSKSKode Then
                               ALResults.Add(res)
                           End If
                       Next
                   End If
               Next
               If ALResults IsNot Nothing AndAlso ALResults.Count <= 0 Then
                   If II IsNot Nothing Then
                       CBM.Invalidate(II)
                   End If
                   If DI IsNot Nothing Then
                       CBM.Invalidate(DI)
                   End If
               End If

           End Sub

		''' <summary>
		''' Delegates to JournalHelper.IsJournalOpen, which decides whether a new schema may be
		''' added.
		''' </summary>
		Private Function IsJournalOpen(ByVal DI As DiagnoseItem) As Boolean
			Return CybeTor.Journal.JournalHelper.IsJournalOpen(DI)
		End Function
		''' <summary>
		''' True when any diagnosis of the intervention has a parent whose SKS code starts with
		''' "TMTJOUR", and either that parent has status "TMTABA04" or the diagnosis itself has
		''' "TMTABA02" or "TMTABA05". Diagnoses without a parent are ignored, and an intervention
		''' with no diagnoses gives False.
		''' </summary>
		Private Function IsDepartmentJournalStopped(ByVal II As InterventionItem) As Boolean
			For Each DI As DiagnoseItem In II.Diagnoses
				If DI.ParentDiagnose IsNot Nothing AndAlso DI.ParentDiagnose.SKSCode.StartsWith("TMTJOUR") Then
					If DI.ParentDiagnose.Status.SKScode = "TMTABA04" OrElse
					   DI.Status.SKScode = "TMTABA02" OrElse
					   DI.Status.SKScode = "TMTABA05" Then
						Return True
					End If
				End If
			Next
			Return False
		End Function

           Private Class Sorter
               Implements IComparer
               Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                   'Vi sorterer forkert rundt, så vi får den nyeste først.
                   Dim RIx As ResultItem = CType(x, ResultItem)
                   Dim RIy As ResultItem = CType(y, ResultItem)
                   ' Compares y to x so the newest comes first. Only the Date part is compared, so
                   ' same-day results count as equal, and since ArrayList.Sort is not stable their
                   ' order among themselves is not fixed.
                   Return RIy.Status.Documented.Date.CompareTo(RIx.Status.Documented.Date)
               End Function
           End Class


       End Class
End Class
