Imports Microsoft.Win32
''' <summary>
''' This form reads the movie catalogue's settings from HKEY_CURRENT_USER when it loads. Its restore
''' button overwrites them with fixed defaults and writes them back.
''' </summary>
Public Class mFrmMain

    ''' <summary>
    ''' This structure holds one field per setting. As a value type, assigning Config to another
    ''' variable copies every field, and members never assigned keep their default: Nothing, 0 or
    ''' False.
    ''' </summary>
    Public Structure ConfigType

        ''' <summary>
        ''' Read from the stored DatabaseFile value, or, when none is stored, the
        ''' databases\example.mdb file under the startup folder. RESTORE_DEFAULT_VALUES builds the
        ''' same path from PathAppl, so a restore and a first run agree on this setting.
        ''' </summary>
        Dim DatabaseFile As String
        Dim SelectedScript As String

        Dim FilterMovies As String
        ''' <summary>
        ''' The stored text keeps its surrounding spaces. Both the LOAD_CONFIG fallback and the
        ''' restore value are " and ", with one space on each side. SAVE_CONFIG writes the string
        ''' unchanged, so the spaces survive a round trip through the registry.
        ''' </summary>
        Dim OperatorMovie As String
        Dim SortByMovie As String
        Dim SortDescMovie As Boolean
        Dim TreeStructureMovie As String
        Dim TreeStructureMovieCustom1 As String
        Dim TreeStructureMovieCustom2 As String
        Dim TreeStructureMovieCustom3 As String

        Dim ExportFunction As Boolean
        Dim DefaultMovieCardExport As String
        Dim DefaultSerieCardExport As String
        Dim DefaultEpisodeCardExport As String
        Dim DefaultActorCardExport As String

        ''' <summary>
        ''' Never stored. It is set from Application.StartupPath at the top of every LOAD_CONFIG
        ''' call and is the base of every derived folder. It also supplies the fallbacks of
        ''' DatabaseFile, OpenDatabasePath, FileAviSearchPath and TargetDir, so it decides where a
        ''' first run points them.
        ''' </summary>
        Dim PathAppl As String
        ''' <summary>
        ''' The card settings are bare file names with no folder part. MovieCard shares its fallback
        ''' and restore value with DefaultMovieCardExport, and SerieCard shares its value with
        ''' EpisodeCard.
        ''' </summary>
        Dim MovieCard As String
        Dim ActorCard As String
        Dim SerieCard As String
        Dim EpisodeCard As String
        ''' <summary>
        ''' Defaults to a single vertical bar. That is the same character that separates entries in
        ''' the other list-valued settings here: the grid lists, Tag_WordListToDelete, FileExtension
        ''' and ExportFields.
        ''' </summary>
        Dim ActorSeparator As String

        Dim CoverDir As String
        Dim PhotoDir As String
        Dim ThumbDir As String
        Dim SeriesDir As String
        Dim AutoSave As Boolean
        ''' <summary>
        ''' A naming pattern made of literal text and %...% tokens. Its fallback and restore value,
        ''' %MovieID%-%Title%, is the same text used for ExportMovieCardMask.
        ''' </summary>
        Dim PictureMask As String
        Dim IrfanViewEXE As String

        ''' <summary>
        ''' Both fields are Integers, so SAVE_CONFIG stores them as DWORD values. Their LOAD_CONFIG
        ''' fallbacks and their restore values are different numbers.
        ''' </summary>
        Dim SplitterDistanceMovieMAIN As Integer
        Dim SplitterWidthMovieMAIN As Integer
        Dim ShowMessages As Boolean

        ''' <summary>
        ''' These four splitter positions use the same numbers in the LOAD_CONFIG fallbacks and in
        ''' RESTORE_DEFAULT_VALUES: 166, 148, 324 and 289. A reset and a first run therefore lay
        ''' these panels out alike.
        ''' </summary>
        Dim SplitterDistanceSeriesMAIN As Integer
        Dim SplitterDistanceActorMAIN As Integer
        Dim SplitterDistanceLEFTSeries As Integer
        Dim SplitterDistanceLEFTActor As Integer
        Dim SplitterDistanceStatistic As Integer
        Dim OpenDatabasePath As String
        Dim MovieCardsPath As String
        Dim SerieCardsPath As String
        Dim EpisodeCardsPath As String
        Dim ActorCardsPath As String
        Dim FileAviSearchPath As String
        Dim ScriptsPath As String
        Dim ChainsPath As String
        Dim LastAviFileToRead As String
        ''' <summary>
        ''' The import flags from here down to Tag_WordListToDelete each have a fixed fallback in
        ''' LOAD_CONFIG and the identical value in RESTORE_DEFAULT_VALUES. For example, CreateMD5 is
        ''' False and DoNotCalculateLenght is True in both.
        ''' </summary>
        Dim CreateMD5 As Boolean
        Dim ClearPreviousCodec As Boolean
        Dim SetMovieTitleLikeFileName As Boolean
        Dim DoNotCalculateLenght As Boolean
        Dim Tag_AllPeriodsandUnderscoresInSpaces As Boolean
        Dim Tag_AllWordsInUppercase As Boolean
        Dim Tag_SmallWordsInLowercase As Boolean
        Dim Tag_TheAtBeginningToEnd As Boolean
        ''' <summary>
        ''' Fallback and restore value is the three-letter word "The", stored as a plain string
        ''' value.
        ''' </summary>
        Dim Tag_TheVariable As String
        Dim Tag_DeleteWordsFromTitle As Boolean
        ''' <summary>
        ''' The same list text is used as the fallback and as the restore value: ten entries plus
        ''' the trailing separator. Square brackets and hyphens in the entries are stored literally.
        ''' </summary>
        Dim Tag_WordListToDelete As String

        ''' <summary>
        ''' A Short, not an Integer, so SetValue does not treat it as a DWORD and stores its text
        ''' instead. A value of 0 goes in as "0" and comes back through a string-to-Short
        ''' conversion.
        ''' </summary>
        Dim Scr_Filters As Short
        Dim Scr_LanguageFilter As String
        Dim Scr_UseOriginalTitle As Boolean
        Dim Scr_IgnoreSimpleError As Boolean
        Dim Scr_IgnoreScriptError As Boolean
        Dim Scr_ClearOldLinks As Boolean
        Dim Scr_AddValueOnlyIfBlank As Boolean
        Dim Scr_ImportTitle As Boolean

        ''' <summary>
        ''' All three quick script slots and all three quick chain slots fall back to "" and are
        ''' reset to "". After LOAD_CONFIG an unset slot is therefore an empty string, never
        ''' Nothing.
        ''' </summary>
        Dim Scr_QuickScript1 As String
        Dim Scr_QuickScript2 As String
        Dim Scr_QuickScript3 As String

        Dim Scr_QuickChain1 As String
        Dim Scr_QuickChain2 As String
        Dim Scr_QuickChain3 As String
        Dim Scr_TakeFirstPage As Boolean
        Dim Scr_DontCareAboutNotFound As Boolean


        ''' <summary>
        ''' Mon_Top and Mon_Left are Integers written as DWORDs, with 0 as both fallback and restore
        ''' value. Mon_Show is a Boolean stored as text and defaults to True.
        ''' </summary>
        Dim Mon_Top As Integer
        Dim Mon_Left As Integer
        Dim Mon_Show As Boolean

        ''' <summary>
        ''' Each of the three forms has four Integers that default to left 10, top 10 and width 800.
        ''' The heights differ: 600 for the main form and 500 for the batch-import and select-movies
        ''' forms.
        ''' </summary>
        Dim MainFormTop As Integer
        Dim MainFormLeft As Integer
        Dim MainFormWidth As Integer
        Dim MainFormHeigth As Integer

        Dim FrmBatchImportTop As Integer
        Dim FrmBatchImportLeft As Integer
        Dim FrmBatchImportWidth As Integer
        Dim FrmBatchImportHeigth As Integer

        Dim FrmSelectMoviesTop As Integer
        Dim FrmSelectMoviesLeft As Integer
        Dim FrmSelectMoviesWidth As Integer
        ''' <summary>
        ''' Visual Basic identifiers ignore case, so this is the same member as
        ''' FrmSelectMoviesHeigth. LOAD_CONFIG and SAVE_CONFIG both use the registry value name
        ''' spelled with a lowercase o.
        ''' </summary>
        Dim FrmSelectMOviesHeigth As Integer
        Dim ShowTreeMoviesMain As Boolean
        Dim MainPanelMoviesOrizontal As Boolean
        ''' <summary>
        ''' An Integer with 1 as both fallback and restore value, stored as a DWORD.
        ''' </summary>
        Dim FilterMoviesFrmSelectMovies As Integer
        ''' <summary>
        ''' Each main grid keeps three "|"-separated text lists (widths, order and visibility) plus
        ''' two Integers for sort mode and sorted column. The lists are stored as single string
        ''' values and are replaced whole on a restore, never edited entry by entry in this class.
        ''' </summary>
        Dim GridMAINMoviesWitdhs As String
        Dim GridMAINMoviesOrder As String
        Dim GridMAINMoviesVisibled As String
        Dim GridMAINMoviesSortMode As Integer
        Dim GridMAINMoviesSortedColumns As Integer

        Dim GridMAINSeriesWitdhs As String
        Dim GridMAINSeriesOrder As String
        Dim GridMAINSeriesVisibled As String
        Dim GridMAINSeriesSortMode As Integer
        Dim GridMAINSeriesSortedColumns As Integer

        Dim GridMAINActorsWitdhs As String
        Dim GridMAINActorsOrder As String
        Dim GridMAINActorsVisibled As String
        Dim GridMAINActorsSortMode As Integer
        Dim GridMAINActorsSortedColumns As Integer
        ''' <summary>
        ''' The left Movies splitter uses 160 and 200 in both the fallback and the restore, and both
        ''' collapse flags default to False.
        ''' </summary>
        Dim SplitterDistanceLEFTMovies As Integer
        Dim SplitterWidthLEFTMovies As Integer
        Dim PanelLeftMOVIESCollapsed As Boolean
        Dim PanelRightMOVIESCollapsed As Boolean
        ''' <summary>
        ''' Extensions are uppercase, carry no leading dot and are separated by "|". The restore
        ''' value has thirteen entries, nine more than the four in the LOAD_CONFIG fallback.
        ''' </summary>
        Dim FileExtension As String
        Dim CheckIfAlreadyOnDB As Boolean
        Dim Language As String
        Dim ShowGrid As Boolean
        ''' <summary>
        ''' A "|"-separated list of uppercase TRUE and FALSE entries ending in "|". The grid
        ''' visibility lists use mixed-case True and False instead.
        ''' </summary>
        Dim ExportFields As String
        ''' <summary>
        ''' Fallback and restore value is the Export Folder subfolder of PathAppl, with a space in
        ''' its name and no trailing backslash.
        ''' </summary>
        Dim TargetDir As String
        ''' <summary>
        ''' The separator defaults to "|", both when no value is stored and after a restore.
        ''' </summary>
        Dim ExportFieldsSeparator As String
        Dim ExportMovieCardMask As String
        ''' <summary>
        ''' PrintHeader is a plain string, and the PrintC values are colour names in
        ''' Color.ToString() form. The PrintN and PrintL values that follow are Integers, which
        ''' SAVE_CONFIG stores as DWORDs.
        ''' </summary>
        Dim PrintHeader As String

        Dim PrintN1 As Integer
        Dim PrintN2 As Integer
        Dim PrintN3 As Integer
        Dim PrintC1 As String
        Dim PrintC2 As String
        Dim PrintC3 As String

        ''' <summary>
        ''' The five PrintL values get the same defaults on a first run and on a restore: 13, 13, 1,
        ''' 3 and 11.
        ''' </summary>
        Dim PrintL1 As Integer
        Dim PrintL2 As Integer
        Dim PrintL3 As Integer
        Dim PrintL4 As Integer
        Dim PrintL5 As Integer

        Dim CoverCard As String
        ''' <summary>
        ''' QuickGuide defaults to True and OpenTabMovies to 0, in both LOAD_CONFIG and
        ''' RESTORE_DEFAULT_VALUES.
        ''' </summary>
        Dim QuickGuide As Boolean
        Dim OpenTabMovies As Integer
        ''' <summary>
        ''' The proxy host, port, user name and password are all strings that default to "".
        ''' ProxyPort is therefore kept as text and is never parsed as a number in this class.
        ''' UseProxy is a Boolean stored as text and defaults to False.
        ''' </summary>
        Dim Proxy As String
        Dim ProxyPort As String
        Dim Username As String
        Dim Password As String
        Dim UseProxy As Boolean


        Dim StartBackups As Boolean
        Dim AutosizeColumns As Boolean
        Dim AdvancedPopUp As Boolean

        Dim DateFormat As String
        Dim CheckUpdates As Boolean
        Dim LabelCustom1 As String
        Dim LabelCustom2 As String
        Dim LabelCustom3 As String
        Dim LabelCustom4 As String
        Dim LabelCustom5 As String
        Dim LabelCustom6 As String
        Dim LabelCustom7 As String
        Dim LabelCustom8 As String
        Dim LabelCustom9 As String
        Dim LabelCustom10 As String
        Dim LabelCustom11 As String
        Dim PanelStatisticCollapsed As Boolean

        Dim ToolbarStyle As Integer
        Dim SkipIfNoDirectLinks As Boolean
        Dim PanelSearchCollapsed As Boolean
        Dim c_RECENTI1 As String
        Dim c_RECENTI2 As String
        Dim c_RECENTI3 As String
        Dim c_RECENTI4 As String
        Dim c_RECENTI5 As String
        Dim c_RECENTI6 As String
        Dim c_RECENTI7 As String
        Dim c_RECENTI8 As String
        Dim c_RECENTI9 As String

        Dim QuickImport As Boolean
        Dim AddNewActorToDatabase As Boolean
        Dim ShowThumb As Boolean
        Dim FullScreen As Boolean
        Dim ShowPlayPanel As Boolean
        Dim ShowColorsGrid As Boolean
        Dim Tag_Episodes As String
        Dim TakePictureFromFile As Boolean

    End Structure

    ''' <summary>
    ''' Config is a field, not a property, so statements like Config.PathAppl = ... change the
    ''' stored structure in place. If this became a property, each member assignment would be a
    ''' compile error or would change only a copy.
    ''' </summary>
    Public Config As ConfigType

    ''' <summary>
    ''' This reads every stored setting into Config, using the given fallback for any value missing
    ''' from the key. Fields whose fallback is a string literal are converted to the field's type on
    ''' assignment.
    ''' </summary>
    Public Sub LOAD_CONFIG()
        ' This must be assigned before any read below whose fallback is Config.PathAppl, such as
        ' OpenDatabasePath, FileAviSearchPath and TargetDir.
        Config.PathAppl = Application.StartupPath

        ' Registry.GetValue returns Nothing, not the supplied default, when the key itself does
        ' not exist. Writing a value here first creates the key, so on a first run every read
        ' below falls back to its default. As a result, loading always leaves a value named
        ' "Nothing" in the key.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Nothing", "Nothing")

        ' GetValue returns Object and the assignment converts it at run time. A stored value that
        ' cannot convert to the field's type throws InvalidCastException while the form loads.
        Config.DatabaseFile = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DatabaseFile", Application.StartupPath & "\databases\example.mdb")
        ' When the key exists but this value is missing, GetValue returns the given fallback. A
        ' value stored as an empty string is returned as "", so an empty filter and an absent one
        ' look the same after loading.
        Config.FilterMovies = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FilterMovies", "")
        Config.OperatorMovie = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OperatorMovie", " and ")
        Config.SortByMovie = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SortByMovie", "Title")
        ' On a first run the Boolean fallback False is returned boxed and assigned directly. On
        ' later runs SAVE_CONFIG will have written the string "True" or "False", and Visual
        ' Basic's string-to-Boolean conversion turns it back into True or False on assignment.
        Config.SortDescMovie = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SortDescMovie", False)
        ' The main tree setting and its three custom variants are read together here but written
        ' in two separate places in SAVE_CONFIG. All four fall back to "Year".
        Config.TreeStructureMovie = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovie", "Year")
        Config.TreeStructureMovieCustom1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom1", "Year")
        Config.TreeStructureMovieCustom2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom2", "Year")
        Config.TreeStructureMovieCustom3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom3", "Year")



        ' DefaultMovieCardExport and MovieCard share one fallback file name, and SerieCard and
        ' EpisodeCard share another. RESTORE_DEFAULT_VALUES uses the same pairs.
        Config.DefaultMovieCardExport = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DefaultMovieCardExport", "moviecard_06_DivX_IE&NS.html")
        Config.MovieCard = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MovieCard", "moviecard_06_DivX_IE&NS.html")
        Config.ActorCard = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ActorCard", "actorcard1.htm")
        Config.SerieCard = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SerieCard", "BlueWorld.htm")
        Config.EpisodeCard = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "EpisodeCard", "BlueWorld.htm")

        ' The fallback is PathAppl itself, with no trailing backslash, unlike the derived card,
        ' script and chain folders. For a startup folder of C:\App, a first run gets C:\App, not
        ' C:\App\.
        Config.OpenDatabasePath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OpenDatabasePath", Config.PathAppl)


        ' A single "|" by default. The string is stored and read back unchanged, so a separator
        ' longer than one character would also survive a round trip.
        Config.ActorSeparator = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ActorSeparator", "|")
        ' The Boolean fallbacks vary from line to line: True here, False for SortDescMovie. Each
        ' literal, together with its twin in RESTORE_DEFAULT_VALUES, is the only place a first-run
        ' value is defined.
        Config.AutoSave = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AutoSave", True)
        ' Read as plain text. The % characters have no special meaning to the registry and are
        ' stored literally.
        Config.PictureMask = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PictureMask", "%MovieID%-%Title%")
        ' This path is always derived from the startup folder and is neither read from nor written
        ' to the registry.
        Config.IrfanViewEXE = Config.PathAppl & "\Configuration\Irfanview.exe"

        ' Integer fallbacks such as 110 come back as boxed Integers. A saved value comes back as a
        ' DWORD, which is also an Integer, so these assignments need no string conversion. For
        ' example, a saved 250 is read back as 250.
        Config.SplitterDistanceMovieMAIN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceMovieMAIN", 110)
        Config.SplitterWidthMovieMAIN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterWidthMovieMAIN", 794)
        Config.SplitterDistanceSeriesMAIN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceSeriesMAIN", 166)
        Config.SplitterDistanceActorMAIN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceActorMAIN", 148)
        Config.SplitterDistanceLEFTSeries = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTSeries", 324)
        Config.SplitterDistanceLEFTActor = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTActor", 289)
        ' The registry value is named "ShowMessage", singular, in both this read and SAVE_CONFIG.
        ' The two names must be changed together, or the stored setting is no longer found.
        Config.ShowMessages = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowMessage", True)
        ' These folders are recomputed on every load and are not saved. For example, a startup
        ' folder of C:\XMM gives C:\XMM\MovieCards\, with the trailing backslash kept so a file
        ' name can be appended directly.
        Config.MovieCardsPath = Config.PathAppl & "\MovieCards\"
        Config.SerieCardsPath = Config.PathAppl & "\SerieCards\"
        Config.ActorCardsPath = Config.PathAppl & "\ActorCards\"
        Config.EpisodeCardsPath = Config.PathAppl & "\EpisodeCards\"
        ' Unlike the folders around it, this one is read from the registry, so a search folder the
        ' user changed survives restarts. The fallback is PathAppl, with no trailing backslash.
        Config.FileAviSearchPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FileAviSearchPath", Config.PathAppl)
        Config.ScriptsPath = Config.PathAppl & "\Scripts\"
        Config.ChainsPath = Config.PathAppl & "\Chains\"


        ' These import and title-tidying flags have the same defaults as RESTORE_DEFAULT_VALUES,
        ' for example CreateMD5 False and SetMovieTitleLikeFileName True. Keeping the two lists in
        ' step is what makes a restore equal a first run for this group.
        Config.CreateMD5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "CreateMD5", False)
        Config.ClearPreviousCodec = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ClearPreviousCodec", False)
        Config.SetMovieTitleLikeFileName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SetMovieTitleLikeFileName", True)
        Config.DoNotCalculateLenght = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DoNotCalculateLenght", True)
        Config.Tag_AllPeriodsandUnderscoresInSpaces = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_AllPeriodsandUnderscoresInSpaces", True)
        Config.Tag_AllWordsInUppercase = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_AllWordsInUppercase", True)
        Config.Tag_SmallWordsInLowercase = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_SmallWordsInLowercase", True)
        Config.Tag_TheAtBeginningToEnd = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_TheAtBeginningToEnd", False)
        ' Stored as a plain string value; the fallback is the word "The".
        Config.Tag_TheVariable = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_TheVariable", "The")
        Config.Tag_DeleteWordsFromTitle = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_DeleteWordsFromTitle", True)
        ' The word list ends with "|", so splitting it yields an empty last entry.
        Config.Tag_WordListToDelete = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_WordListToDelete", "CD-1|CD-2|CD1|CD2|DVD-1|DVD-2|[Divx-ITA]|[XviD-ITA]|AC3|DVDRip|")

        ' Scr_Filters is a Short. SAVE_CONFIG stores it as text, and a stored number outside
        ' -32768 to 32767 throws OverflowException when converted.
        Config.Scr_Filters = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_Filters", 0)
        ' The language filter falls back to the text "All Languages" and is stored as an ordinary
        ' string value.
        Config.Scr_LanguageFilter = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_LanguageFilter", "All Languages")
        Config.Scr_UseOriginalTitle = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_UseOriginalTitle", False)
        Config.Scr_IgnoreSimpleError = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_IgnoreSimpleError", True)
        Config.Scr_IgnoreScriptError = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_IgnoreScriptError", True)
        Config.Scr_ClearOldLinks = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_ClearOldLinks", True)
        Config.Scr_AddValueOnlyIfBlank = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_AddValueOnlyIfBlank", True)
        Config.Scr_ImportTitle = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_ImportTitle", False)

        ' All six quick slots fall back to "". After loading, each is an empty string rather than
        ' Nothing, which lets SAVE_CONFIG write them.
        Config.Scr_QuickScript1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript1", "")
        Config.Scr_QuickScript2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript2", "")
        Config.Scr_QuickScript3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript3", "")

        Config.Scr_QuickChain1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain1", "")
        Config.Scr_QuickChain2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain2", "")
        Config.Scr_QuickChain3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain3", "")

        ' These two flags are read with the other script options but written near the end of
        ' SAVE_CONFIG. The order of writes does not change the result, because each is a separate
        ' named value.
        Config.Scr_TakeFirstPage = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_TakeFirstPage", False)
        Config.Scr_DontCareAboutNotFound = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_DontCareAboutNotFound", False)

        ' Mon_Top and Mon_Left fall back to 0 and come back as DWORDs once saved. Mon_Show falls
        ' back to True and comes back as text.
        Config.Mon_Top = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Top", 0)
        Config.Mon_Left = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Left", 0)
        Config.Mon_Show = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Show", True)
        ' The fallback is a string but the field is an Integer, so "600" is converted to 600 here.
        ' SAVE_CONFIG then writes it back as a DWORD.
        Config.MainFormHeigth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormHeigth", "600")
        ' With no stored values, the main form starts at left 10, top 10, 800 wide and 600 high.
        ' Once saved, each number is stored as a DWORD and these string fallbacks are no longer
        ' used.
        Config.MainFormWidth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormWidth", "800")
        Config.MainFormTop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormTop", "10")
        Config.MainFormLeft = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormLeft", "10")


        ' The batch-import form defaults to 800 by 500 at 10,10, the same size and position as the
        ' select-movies form below.
        Config.FrmBatchImportHeigth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportHeigth", "500")
        Config.FrmBatchImportWidth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportWidth", "800")
        Config.FrmBatchImportTop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportTop", "10")
        Config.FrmBatchImportLeft = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportLeft", "10")

        ' The field spells Movies with a capital O, but Visual Basic ignores case in identifiers.
        ' The registry name read here matches the one SAVE_CONFIG writes.
        Config.FrmSelectMOviesHeigth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesHeigth", "500")
        Config.FrmSelectMoviesWidth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesWidth", "800")
        Config.FrmSelectMoviesTop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesTop", "10")
        Config.FrmSelectMoviesLeft = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesLeft", "10")
        ' ShowTreeMoviesMain falls back to True and FilterMoviesFrmSelectMovies to 1, matching
        ' their restore values.
        Config.ShowTreeMoviesMain = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowTreeMoviesMain", True)
        Config.FilterMoviesFrmSelectMovies = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FilterMoviesFrmSelectMovies", 1)


        ' These grid settings are "|"-separated lists. Order and width hold one number per entry,
        ' and the Movies visibility list also holds numbers, unlike the True/False lists used for
        ' Series and Actors.
        Config.GridMAINMoviesOrder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesOrder", "0|2|1|3")
        ' This visibility fallback has three entries, while the order and width fallbacks each
        ' have four.
        Config.GridMAINMoviesVisibled = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesVisibled", "1|3|53")
        Config.GridMAINMoviesWitdhs = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesWitdhs", "54|100|40|100")
        ' Sort mode 0 and sorted column 1 are the fallbacks for all three grids.
        ' RESTORE_DEFAULT_VALUES changes only the Series sorted column, which it sets to 4.
        Config.GridMAINMoviesSortMode = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesSortMode", 0)
        Config.GridMAINMoviesSortedColumns = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesSortedColumns", 1)


        ' This fallback order is a permutation of 0 to 69 and ends with a separator, so splitting
        ' on "|" yields an empty final element.
        Config.GridMAINSeriesOrder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesOrder", "0|4|3|1|2|6|7|10|8|11|12|13|14|15|16|17|18|19|20|21|22|25|24|23|26|27|28|29|30|31|32|33|34|35|36|37|38|39|40|41|42|43|5|44|45|46|47|48|49|50|51|52|53|54|55|56|57|58|59|60|61|62|63|64|65|66|67|9|69|68|")
        ' This visibility fallback uses mixed-case True and False and ends with "|". Its third,
        ' fourth, fifth and ninth entries are True.
        Config.GridMAINSeriesVisibled = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesVisibled", "False|False|True|True|True|False|False|False|True|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|")
        Config.GridMAINSeriesWitdhs = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesWitdhs", "69|66|123|50|49|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|40|5|100|100|100|100|100|100|100|100|100|100|100|100|100|100|43|100|100|100|5|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|51|78|100|")
        Config.GridMAINSeriesSortMode = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesSortMode", 0)
        Config.GridMAINSeriesSortedColumns = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesSortedColumns", 1)


        ' The order is a permutation of 0 to 22. The visibility and width lists that follow are in
        ' the same position order and also end with "|".
        Config.GridMAINActorsOrder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsOrder", "0|1|4|2|3|5|6|9|8|10|11|12|13|14|15|16|17|18|19|20|22|21|7|")
        ' The first, second and seventh entries are True in this visibility fallback.
        ' RESTORE_DEFAULT_VALUES uses the same text for the Actors order, visibility and width
        ' lists.
        Config.GridMAINActorsVisibled = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsVisibled", "True|True|False|False|False|False|True|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|")
        Config.GridMAINActorsWitdhs = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsWitdhs", "61|127|175|61|94|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|67|")
        Config.GridMAINActorsSortMode = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsSortMode", 0)
        Config.GridMAINActorsSortedColumns = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsSortedColumns", 1)

        ' The left Movies splitter distance and width fall back to 160 and 200. Both are Integers
        ' stored as DWORDs.
        Config.SplitterDistanceLEFTMovies = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTMovies", 160)
        Config.SplitterWidthLEFTMovies = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterWidthLEFTMovies", 200)
        Config.PanelLeftMOVIESCollapsed = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PanelLeftMOVIESCollapsed", False)
        Config.PanelRightMOVIESCollapsed = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PanelRightMOVIESCollapsed", False)

        ' The fallback lists four uppercase extensions without dots, separated by "|". It has no
        ' trailing separator, unlike the grid lists.
        Config.FileExtension = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FileExtension", "AVI|MPG|MPEG|OGG")
        ' CheckIfAlreadyOnDB falls back to True, while MainPanelMoviesOrizontal and ShowGrid fall
        ' back to False.
        Config.CheckIfAlreadyOnDB = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "CheckIfAlreadyOnDB", True)
        Config.MainPanelMoviesOrizontal = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainPanelMoviesOrizontal", False)
        Config.ShowGrid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowGrid", False)

        ' A long TRUE/FALSE list in uppercase, ending with "|". Its first, second, fourth and
        ' fifth entries are TRUE and the rest are FALSE.
        Config.ExportFields = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportFields", "TRUE|TRUE|FALSE|TRUE|TRUE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|")
        ' For a startup folder of C:\App the fallback is C:\App\Export Folder, with a space and no
        ' trailing backslash.
        Config.TargetDir = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TargetDir", Config.PathAppl & "\Export Folder")
        Config.ExportFieldsSeparator = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportFieldsSeparator", "|")
        Config.ExportMovieCardMask = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportMovieCardMask", "%MovieID%-%Title%")

        ' Plain string header text, with the fallback "My Collection".
        Config.PrintHeader = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintHeader", "My Collection")

        ' "Color [AliceBlue]" is the text System.Drawing.Color.ToString() gives for the named
        ' color AliceBlue.
        Config.PrintC1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC1", "Color [AliceBlue]")
        Config.PrintC2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC2", "Color [AliceBlue]")
        Config.PrintC3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC3", "Color [AliceBlue]")

        ' The three PrintN values fall back to 4, and PrintL1 to PrintL5 fall back to 13, 13, 1, 3
        ' and 11. All are Integers, so once saved they come back as DWORDs.
        Config.PrintN1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN1", 4)
        Config.PrintN2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN2", 4)
        Config.PrintN3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN3", 4)

        Config.PrintL1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL1", 13)
        Config.PrintL2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL2", 13)
        Config.PrintL3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL3", 1)
        Config.PrintL4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL4", 3)
        Config.PrintL5 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL5", 11)

        ' QuickGuide falls back to True and OpenTabMovies to 0.
        Config.QuickGuide = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "QuickGuide", True)
        Config.OpenTabMovies = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OpenTabMovies", 0)

        ' The proxy settings are all strings except UseProxy, and each string falls back to "".
        Config.UseProxy = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "UseProxy", False)
        Config.Proxy = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Proxy", "")
        Config.ProxyPort = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ProxyPort", "")
        Config.Username = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Username", "")
        Config.Password = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Password", "")

        ' Language falls back to "" and is read and written like any other string value.
        Config.StartBackups = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "StartBackups", False)
        Config.AutosizeColumns = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AutosizeColumns", False)
        Config.AdvancedPopUp = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AdvancedPopUp", True)
        Config.Language = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Language", "")
        ' This is a .NET custom date format: two-digit day, two-digit month and four-digit year,
        ' separated by dots.
        Config.DateFormat = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DateFormat", "dd.MM.yyyy")


    End Sub


    ''' <summary>
    ''' Each SetValue infers the registry kind from the runtime type. Integer fields become DWORD
    ''' values. Strings become string values. Boolean and Short fields are written as their ToString
    ''' text, such as "True" or "0". A String field that is Nothing makes SetValue throw, so
    ''' LOAD_CONFIG or RESTORE_DEFAULT_VALUES must have filled every string written here.
    ''' </summary>
    Public Sub SAVE_CONFIG()

        ' The writes run one by one with no transaction. If a later SetValue throws, the values
        ' already written stay changed and the rest keep their old registry contents. The order
        ' differs from LOAD_CONFIG, which makes no difference because each value is addressed by
        ' name.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DatabaseFile", Config.DatabaseFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FilterMovies", Config.FilterMovies)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OperatorMovie", Config.OperatorMovie)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SortByMovie", Config.SortByMovie)
        ' A Boolean, so it is written as the string "True" or "False", not as a DWORD.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SortDescMovie", Config.SortDescMovie)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovie", Config.TreeStructureMovie)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DefaultMovieCardExport", Config.DefaultMovieCardExport)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MovieCard", Config.MovieCard)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ActorCard", Config.ActorCard)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SerieCard", Config.SerieCard)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "EpisodeCard", Config.EpisodeCard)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ActorSeparator", Config.ActorSeparator)
        ' AutoSave is a Boolean and goes in as text. PictureMask and ActorSeparator go in
        ' unchanged as strings.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AutoSave", Config.AutoSave)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PictureMask", Config.PictureMask)
        ' Integers such as this splitter distance are written as DWORD values. A saved 390 is
        ' therefore read back by LOAD_CONFIG as the Integer 390.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceMovieMAIN", Config.SplitterDistanceMovieMAIN)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterWidthMovieMAIN", Config.SplitterWidthMovieMAIN)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowMessage", Config.ShowMessages)

        ' FileAviSearchPath is the only path in this block that is saved. OpenDatabasePath and
        ' TargetDir are written further down.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FileAviSearchPath", Config.FileAviSearchPath)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "CreateMD5", Config.CreateMD5)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ClearPreviousCodec", Config.ClearPreviousCodec)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SetMovieTitleLikeFileName", Config.SetMovieTitleLikeFileName)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DoNotCalculateLenght", Config.DoNotCalculateLenght)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DoNotCalculateLenght", Config.DoNotCalculateLenght)
        ' The title-tidying flags are written as "True" or "False" strings. Tag_TheVariable and
        ' the word list are written unchanged.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_AllPeriodsandUnderscoresInSpaces", Config.Tag_AllPeriodsandUnderscoresInSpaces)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_AllWordsInUppercase", Config.Tag_AllWordsInUppercase)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_SmallWordsInLowercase", Config.Tag_SmallWordsInLowercase)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_TheAtBeginningToEnd", Config.Tag_TheAtBeginningToEnd)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_TheVariable", Config.Tag_TheVariable)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_DeleteWordsFromTitle", Config.Tag_DeleteWordsFromTitle)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Tag_WordListToDelete", Config.Tag_WordListToDelete)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_Filters", Config.Scr_Filters)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_LanguageFilter", Config.Scr_LanguageFilter)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_UseOriginalTitle", Config.Scr_UseOriginalTitle)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_IgnoreSimpleError", Config.Scr_IgnoreSimpleError)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_IgnoreScriptError", Config.Scr_IgnoreScriptError)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_ClearOldLinks", Config.Scr_ClearOldLinks)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_AddValueOnlyIfBlank", Config.Scr_AddValueOnlyIfBlank)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_ImportTitle", Config.Scr_ImportTitle)

        ' Empty quick slots are written as empty string values rather than deleted, so the value
        ' names stay in the key.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript1", Config.Scr_QuickScript1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript2", Config.Scr_QuickScript2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickScript3", Config.Scr_QuickScript3)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain1", Config.Scr_QuickChain1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain2", Config.Scr_QuickChain2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_QuickChain3", Config.Scr_QuickChain3)


        ' Mon_Top and Mon_Left are Integers and become DWORDs. Mon_Show becomes the text "True" or
        ' "False".
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Top", Config.Mon_Top)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Left", Config.Mon_Left)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Mon_Show", Config.Mon_Show)

        ' The main form's left, top, width and height are written as DWORDs. After the first save,
        ' LOAD_CONFIG receives Integers for them instead of using the string fallbacks.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormLeft", Config.MainFormLeft)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormTop", Config.MainFormTop)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormWidth", Config.MainFormWidth)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainFormHeigth", Config.MainFormHeigth)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportLeft", Config.FrmBatchImportLeft)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportTop", Config.FrmBatchImportTop)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportWidth", Config.FrmBatchImportWidth)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmBatchImportHeigth", Config.FrmBatchImportHeigth)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesLeft", Config.FrmSelectMoviesLeft)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesTop", Config.FrmSelectMoviesTop)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesWidth", Config.FrmSelectMoviesWidth)
        ' This registry name uses the lowercase o, the same as the one LOAD_CONFIG reads, even
        ' though the field is written FrmSelectMOviesHeigth.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FrmSelectMoviesHeigth", Config.FrmSelectMOviesHeigth)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowTreeMoviesMain", Config.ShowTreeMoviesMain)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FilterMoviesFrmSelectMovies", Config.FilterMoviesFrmSelectMovies)

        ' Each grid's lists are written as single string values, exactly as held in Config. The
        ' sort mode and sorted column are written as DWORDs.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesWitdhs", Config.GridMAINMoviesWitdhs)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesOrder", Config.GridMAINMoviesOrder)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesVisibled", Config.GridMAINMoviesVisibled)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesSortMode", Config.GridMAINMoviesSortMode)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINMoviesSortedColumns", Config.GridMAINMoviesSortedColumns)

        ' For Series, the restore lists are longer than the LOAD_CONFIG fallbacks. After a
        ' restore, these strings therefore carry more entries than a first run would store.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesWitdhs", Config.GridMAINSeriesWitdhs)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesOrder", Config.GridMAINSeriesOrder)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesVisibled", Config.GridMAINSeriesVisibled)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesSortMode", Config.GridMAINSeriesSortMode)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINSeriesSortedColumns", Config.GridMAINSeriesSortedColumns)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsWitdhs", Config.GridMAINActorsWitdhs)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsOrder", Config.GridMAINActorsOrder)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsVisibled", Config.GridMAINActorsVisibled)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsSortMode", Config.GridMAINActorsSortMode)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "GridMAINActorsSortedColumns", Config.GridMAINActorsSortedColumns)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTMovies", Config.SplitterDistanceLEFTMovies)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterWidthLEFTMovies", Config.SplitterWidthLEFTMovies)


        ' The collapse flags are written as text, while the left splitter values just above are
        ' DWORDs.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PanelLeftMOVIESCollapsed", Config.PanelLeftMOVIESCollapsed)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PanelRightMOVIESCollapsed", Config.PanelRightMOVIESCollapsed)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FileExtension", Config.FileExtension)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "CheckIfAlreadyOnDB", Config.CheckIfAlreadyOnDB)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "MainPanelMoviesOrizontal", Config.MainPanelMoviesOrizontal)
        ' The Series and Actor splitters are written here, apart from the Movies ones near the
        ' top. Where a write sits in this method has no effect on the result.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceSeriesMAIN", Config.SplitterDistanceSeriesMAIN)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceActorMAIN", Config.SplitterDistanceActorMAIN)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTSeries", Config.SplitterDistanceLEFTSeries)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "SplitterDistanceLEFTActor", Config.SplitterDistanceLEFTActor)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ShowGrid", Config.ShowGrid)

        ' OpenDatabasePath and TargetDir are stored as full paths. After a save they no longer
        ' follow PathAppl if the application folder moves, because LOAD_CONFIG then reads the
        ' stored values instead of its fallbacks.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OpenDatabasePath", Config.OpenDatabasePath)
        ' ExportFields is written as one string value, exactly as held, including its trailing
        ' "|".
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportFields", Config.ExportFields)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TargetDir", Config.TargetDir)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportFieldsSeparator", Config.ExportFieldsSeparator)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ExportMovieCardMask", Config.ExportMovieCardMask)


        ' PrintHeader and the three colour strings are string values. The PrintN and PrintL
        ' numbers that follow are DWORDs.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintHeader", Config.PrintHeader)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC1", Config.PrintC1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC2", Config.PrintC2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintC3", Config.PrintC3)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN1", Config.PrintN1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN2", Config.PrintN2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintN3", Config.PrintN3)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL1", Config.PrintL1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL2", Config.PrintL2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL3", Config.PrintL3)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL4", Config.PrintL4)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "PrintL5", Config.PrintL5)

        ' QuickGuide goes in as text and OpenTabMovies as a DWORD.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "QuickGuide", Config.QuickGuide)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "OpenTabMovies", Config.OpenTabMovies)

        ' The three custom tree values are saved here, away from TreeStructureMovie at the top.
        ' LOAD_CONFIG reads all four together.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom1", Config.TreeStructureMovieCustom1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom2", Config.TreeStructureMovieCustom2)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "TreeStructureMovieCustom3", Config.TreeStructureMovieCustom3)

        ' UseProxy is written as text and the four proxy strings unchanged. An empty string is
        ' stored as an empty value, not removed.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "UseProxy", Config.UseProxy)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Proxy", Config.Proxy)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "ProxyPort", Config.ProxyPort)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Username", Config.Username)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Password", Config.Password)

        ' StartBackups, AutosizeColumns and AdvancedPopUp are written as "True" or "False" text.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "StartBackups", Config.StartBackups)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AutosizeColumns", Config.AutosizeColumns)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "AdvancedPopUp", Config.AdvancedPopUp)


        ' The two remaining script flags are written here at the end, apart from the other Scr_
        ' options near the top.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_TakeFirstPage", Config.Scr_TakeFirstPage)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Scr_DontCareAboutNotFound", Config.Scr_DontCareAboutNotFound)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Language", Config.Language)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "DateFormat", Config.DateFormat)


    End Sub

    ''' <summary>
    ''' This changes only the in-memory Config; nothing reaches the registry until SAVE_CONFIG runs.
    ''' StartBackups, AdvancedPopUp, Language and DateFormat are not assigned here, so a restore
    ''' writes back whatever LOAD_CONFIG read for them.
    ''' </summary>
    Private Sub RESTORE_DEFAULT_VALUES()

        ' For example, with a startup folder of C:\XMM this gives C:\XMM\databases\example.mdb,
        ' the same value LOAD_CONFIG uses when none is stored.
        Config.DatabaseFile = Config.PathAppl & "\databases\example.mdb"
        ' These sorting and tree values repeat the LOAD_CONFIG fallbacks exactly, so this part of
        ' a restore matches a first run.
        Config.FilterMovies = ""
        Config.OperatorMovie = " and "
        Config.SortByMovie = "Title"
        Config.SortDescMovie = False
        Config.TreeStructureMovie = "Year"
        Config.TreeStructureMovieCustom1 = "Year"
        Config.TreeStructureMovieCustom2 = "Year"
        Config.TreeStructureMovieCustom3 = "Year"

        ' MovieCard and DefaultMovieCardExport get the same file name, and SerieCard and
        ' EpisodeCard share theirs, as in LOAD_CONFIG.
        Config.DefaultMovieCardExport = "moviecard_06_DivX_IE&NS.html"
        Config.MovieCard = "moviecard_06_DivX_IE&NS.html"
        ' AutosizeColumns is reset here among the card settings. Its value, False, is the same as
        ' its LOAD_CONFIG fallback.
        Config.AutosizeColumns = False
        Config.ActorCard = "actorcard1.htm"
        Config.SerieCard = "BlueWorld.htm"
        Config.EpisodeCard = "BlueWorld.htm"

        ' Set to PathAppl itself, without a trailing backslash; for C:\App this is C:\App.
        Config.OpenDatabasePath = Config.PathAppl


        Config.ActorSeparator = "|"
        Config.AutoSave = True
        Config.PictureMask = "%MovieID%-%Title%"
        ' Recomputed exactly as LOAD_CONFIG does it. SAVE_CONFIG does not write it, so the next
        ' load derives it again.
        Config.IrfanViewEXE = Config.PathAppl & "\Configuration\Irfanview.exe"

        ' The restore values for this splitter (390 and 773) differ from LOAD_CONFIG's fallbacks
        ' (110 and 794). A reset therefore does not produce the same layout as a first run with no
        ' stored values.
        Config.SplitterDistanceMovieMAIN = 390
        Config.SplitterWidthMovieMAIN = 773

        ' These four splitters use the same numbers as the LOAD_CONFIG fallbacks, unlike the
        ' Movies pair just above.
        Config.SplitterDistanceSeriesMAIN = 166
        Config.SplitterDistanceActorMAIN = 148
        Config.SplitterDistanceLEFTSeries = 324
        Config.SplitterDistanceLEFTActor = 289

        ' The folder paths are rebuilt from PathAppl as in LOAD_CONFIG. SAVE_CONFIG writes
        ' FileAviSearchPath but none of the others, so only that one reaches the registry after a
        ' restore.
        Config.ShowMessages = True
        Config.MovieCardsPath = Config.PathAppl & "\MovieCards\"
        Config.SerieCardsPath = Config.PathAppl & "\SerieCards\"
        Config.ActorCardsPath = Config.PathAppl & "\ActorCards\"
        Config.EpisodeCardsPath = Config.PathAppl & "\EpisodeCards\"
        Config.FileAviSearchPath = Config.PathAppl
        Config.ScriptsPath = Config.PathAppl & "\Scripts\"
        Config.ChainsPath = Config.PathAppl & "\Chains\"

        ' The import and title flags, the Tag_ settings and the word list reset to the values
        ' LOAD_CONFIG uses as fallbacks.
        Config.CreateMD5 = False
        Config.ClearPreviousCodec = False
        Config.SetMovieTitleLikeFileName = True
        Config.DoNotCalculateLenght = True
        Config.Tag_AllPeriodsandUnderscoresInSpaces = True
        Config.Tag_AllWordsInUppercase = True
        Config.Tag_SmallWordsInLowercase = True
        Config.Tag_TheAtBeginningToEnd = False
        Config.Tag_TheVariable = "The"
        Config.Tag_DeleteWordsFromTitle = True
        Config.Tag_WordListToDelete = "CD-1|CD-2|CD1|CD2|DVD-1|DVD-2|[Divx-ITA]|[XviD-ITA]|AC3|DVDRip|"

        ' The Integer literal 0 is narrowed to Short here, which fits, and SAVE_CONFIG then writes
        ' it as the text "0".
        Config.Scr_Filters = 0
        ' The script options below reset to the values LOAD_CONFIG falls back to, and the six
        ' quick slots reset to the empty string.
        Config.Scr_LanguageFilter = "All Languages"
        Config.Scr_UseOriginalTitle = False
        Config.Scr_IgnoreSimpleError = True
        Config.Scr_IgnoreScriptError = True
        Config.Scr_ClearOldLinks = True
        Config.Scr_AddValueOnlyIfBlank = True
        Config.Scr_ImportTitle = False

        Config.Scr_QuickScript1 = ""
        Config.Scr_QuickScript2 = ""
        Config.Scr_QuickScript3 = ""

        Config.Scr_QuickChain1 = ""
        Config.Scr_QuickChain2 = ""
        Config.Scr_QuickChain3 = ""

        Config.Scr_TakeFirstPage = False
        Config.Scr_DontCareAboutNotFound = False

        ' Both coordinates reset to 0 and Mon_Show to True, matching the fallbacks.
        Config.Mon_Top = 0
        Config.Mon_Left = 0
        Config.Mon_Show = True
        ' These are string literals assigned to Integer fields and are converted at run time; a
        ' non-numeric literal here would throw.
        Config.MainFormHeigth = "600"
        Config.MainFormWidth = "800"
        Config.MainFormTop = "10"
        Config.MainFormLeft = "10"
        ' The two secondary forms reset to 800 by 500 at 10,10, and the main form above resets to
        ' 800 by 600. These agree with the LOAD_CONFIG fallbacks.
        Config.FrmBatchImportHeigth = "500"

        Config.FrmBatchImportWidth = "800"
        Config.FrmBatchImportTop = "10"
        Config.FrmBatchImportLeft = "10"
        Config.FrmSelectMOviesHeigth = "500"

        Config.FrmSelectMoviesWidth = "800"
        Config.FrmSelectMoviesTop = "10"
        Config.FrmSelectMoviesLeft = "10"
        ' ShowTreeMoviesMain resets to True and the select-movies filter to 1.
        Config.ShowTreeMoviesMain = True
        Config.FilterMoviesFrmSelectMovies = 1

        ' This restore value lists 8 columns (a permutation of 0 to 7), while LOAD_CONFIG's
        ' fallback lists 4. The width list below also has 8 entries, and the visibility list holds
        ' numbers rather than True/False.
        Config.GridMAINMoviesOrder = "1|3|2|4|5|0|6|7"
        ' This visibility list has five entries, while the order and width lists have eight.
        Config.GridMAINMoviesVisibled = "1|3|53|120|0"
        Config.GridMAINMoviesWitdhs = "54|108|40|100|51|37|100|100"
        ' The Movies and Actors grids reset to sort mode 0 and sorted column 1.
        Config.GridMAINMoviesSortMode = 0
        Config.GridMAINMoviesSortedColumns = 1

        ' This order is a permutation of 0 to 71 and ends with "|". It is longer than the
        ' LOAD_CONFIG fallback, which stops at 69.
        Config.GridMAINSeriesOrder = "1|5|4|2|3|6|7|9|8|10|11|12|13|14|15|16|17|18|19|20|21|24|23|22|25|26|27|28|29|30|31|32|33|34|35|36|37|38|39|40|41|43|42|44|45|46|47|48|49|50|51|52|53|54|55|56|57|58|59|60|61|62|63|64|65|71|70|69|68|67|66|0|"
        ' Like the LOAD_CONFIG fallback, this list has True in its third to fifth and ninth
        ' entries, but it also makes the last entry True. The width list below likewise ends with
        ' two extra entries, 38 and 44.
        Config.GridMAINSeriesVisibled = "False|False|True|True|True|False|False|False|True|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|True|"
        Config.GridMAINSeriesWitdhs = "69|66|123|42|49|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|40|5|100|100|100|100|100|100|100|100|100|100|100|100|100|100|43|100|100|100|5|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|51|78|100|38|44|"
        Config.GridMAINSeriesSortMode = 0
        ' The Series sorted column resets to 4, not the 1 used as LOAD_CONFIG's fallback.
        Config.GridMAINSeriesSortedColumns = 4

        ' The Actors lists are the same text as the LOAD_CONFIG fallbacks, so this grid resets to
        ' its first-run layout.
        Config.GridMAINActorsOrder = "0|1|4|2|3|5|6|9|8|10|11|12|13|14|15|16|17|18|19|20|22|21|7|"
        Config.GridMAINActorsVisibled = "True|True|False|False|False|False|True|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|False|"
        Config.GridMAINActorsWitdhs = "61|127|175|61|94|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|100|67|"
        Config.GridMAINActorsSortMode = 0
        Config.GridMAINActorsSortedColumns = 1

        ' The left Movies splitter and both collapse flags match the LOAD_CONFIG fallbacks.
        Config.SplitterDistanceLEFTMovies = 160
        Config.SplitterWidthLEFTMovies = 200
        Config.PanelLeftMOVIESCollapsed = False
        Config.PanelRightMOVIESCollapsed = False

        ' The restore extension list is longer than the fallback "AVI|MPG|MPEG|OGG" read in
        ' LOAD_CONFIG.
        Config.FileExtension = "AVI|MPG|MPEG|OGG|MKV|DIVX|XVID|DAT|OGM|RM|RV|RAM|MP4"
        ' CheckIfAlreadyOnDB resets to True and the orientation and grid flags to False, as in
        ' LOAD_CONFIG.
        Config.CheckIfAlreadyOnDB = True
        Config.MainPanelMoviesOrizontal = False
        Config.ShowGrid = False
        ' The LOAD_CONFIG fallback has TRUE only in its first, second, fourth and fifth entries.
        ' This list also sets the ninth entry, a later entry and the last entry to TRUE.
        Config.ExportFields = "TRUE|TRUE|FALSE|TRUE|TRUE|FALSE|FALSE|FALSE|TRUE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|TRUE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|FALSE|TRUE|"
        ' For C:\App this is C:\App\Export Folder, the same as the LOAD_CONFIG fallback.
        Config.TargetDir = Config.PathAppl & "\Export Folder"
        Config.ExportFieldsSeparator = "|"
        Config.ExportMovieCardMask = "%MovieID%-%Title%"

        ' The print header, colours and the PrintN and PrintL numbers reset to the values
        ' LOAD_CONFIG uses when none are stored.
        Config.PrintHeader = "My Collection"

        Config.PrintC1 = "Color [AliceBlue]"
        Config.PrintC2 = "Color [AliceBlue]"
        Config.PrintC3 = "Color [AliceBlue]"

        Config.PrintN1 = 4
        Config.PrintN2 = 4
        Config.PrintN3 = 4

        Config.PrintL1 = 13
        Config.PrintL2 = 13
        Config.PrintL3 = 1
        Config.PrintL4 = 3
        Config.PrintL5 = 11

        ' QuickGuide resets to True and OpenTabMovies to 0.
        Config.QuickGuide = True
        Config.OpenTabMovies = 0

        ' UseProxy is turned off and all four proxy strings are emptied. SAVE_CONFIG then stores
        ' them as empty string values.
        Config.UseProxy = False
        Config.Proxy = ""
        Config.ProxyPort = ""
        Config.Username = ""
        Config.Password = ""

        Config.FullScreen = False


    End Sub

    ''' <summary>
    ''' Closing does not save anything. The only registry change made without pressing Restore is
    ''' the marker value written by LOAD_CONFIG.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only closes the form. Any restore already done was written by Button2_Click, so closing
        ' loses nothing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The reset must come before the save; calling SAVE_CONFIG alone would just rewrite the values
    ''' LOAD_CONFIG read.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RESTORE_DEFAULT_VALUES()
        ' If SAVE_CONFIG throws partway, Config already holds the restored values, but the
        ' registry holds a mix of restored and earlier values.
        SAVE_CONFIG()
        ' This message appears only if every write succeeded, because an exception from
        ' SAVE_CONFIG leaves the handler before this line.
        MsgBox("Default Configuration Restored, now you can close this window and start XMM")
    End Sub

    ''' <summary>
    ''' LOAD_CONFIG has to run before the restore button can be used, because it sets PathAppl and
    ''' the fields that RESTORE_DEFAULT_VALUES leaves untouched.
    ''' </summary>
    Private Sub mFrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs once as the form loads. It creates the key if needed and fills Config from stored
        ' values or the fallbacks, leaving Config complete before Button2_Click can be pressed.
        LOAD_CONFIG()

    End Sub
End Class
