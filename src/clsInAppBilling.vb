' Licenses the application against a remote PHP endpoint and keeps a local license file in step
' with the server. Every online action runs in two stages: CheckInternetConnection starts a probe
' download whose job name is one of the numeric Id strings, and when it succeeds Job1_JobDone
' calls ReadFromSQL or UserLizenzConfirmation, which post a query under a word job name such as
' "Activate" or "CheckLizenz". The second completion updates the lizenz object, the validity
' fields and the file, then raises events for the host. Since Job1 is WithEvents, each
' reassignment detaches the previous job, so only one request should be in flight at a time.
Imports System.IO
Imports System.Web
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Text
Imports System.Management

Public Class clsInAppBilling
	Public Event LicenseInfo()
	Public Event RequestProductsInformation(LocalizedPrice As clsMap)
	Public Event LicenseConfirmation(Lizenz As clsMap)
	
	''' <summary>
	''' Reassigned for every request; its JobDone handler reads the job passed in, not this field.
	''' </summary>
	Private WithEvents Job1 As HttpJob
	''' <summary>
	''' Numeric Ids name the probe jobs, so JobDone can tell a finished probe from a finished query,
	''' which uses a word job name.
	''' </summary>
	Dim IdCheckLizenz As String = "1"
	Dim IdProductIdentifier As String = "2"
	Dim IdActivate As String = "3"
	Dim IdLicenseValid As String = "4"
	Dim IdAppPriceList As String = "5"
	Dim IdUserLizenzConfirmation As String = "6"
	
	Public IsBillingSupported As Boolean
	
	''' <summary>
	''' Matched against the stored product with StartsWith, and also used as the keys that pick the
	''' expiry message.
	''' </summary>
	Public Product_1year As String = "1year"	
	Public Product_6month As String = "6month"
	Public Product_1month As String = "1month"

	Public LicPath As String
	Public IsLicensevalid As Boolean
	Public lizenzday As Integer
	Public LicenseValidUpTo As String
	Public Lizenzfile As String = "lizenz.lic"
	Public lizenz As clsLicense
	''' <summary>
	''' Reads are posted with "?select=true" and expect a JSON array back, while updates are posted
	''' without it.
	''' </summary>
	Dim PHPFile As String = "http://www.license-server.example/statistik/datei.php"
	Private mEventName As String
	Private CallBack As Object
	
	''' <summary>
	''' An empty Appname after loading the file starts the activation lookup, otherwise the validity
	''' check. Both only start network jobs, so the fields are not settled until JobDone runs.
	''' </summary>
	Public Sub New() 
		lizenz = New clsLicense
		lizenz.LoadLicense(myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile)
		If lizenz.Appname = "" Then
			Activatelicense
		Else
			CheckIfLicenseIsValid
		End If	
	End Sub
	
	Public Function ExistLizenzFile As Boolean
		Return File.Exists(myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile)
	End Function
	
	Private Sub Activatelicense()		
		CheckInternetConnection(IdActivate,lizenz.Lizenzkey)
	End Sub
			
	Private Sub CheckIfLicenseIsValid()		
		CheckInternetConnection(IdLicenseValid, lizenz.Lizenzkey)
	End Sub
	
	Public Sub GetProductsInformation(Products As String)
		CheckInternetConnection(IdAppPriceList, Products)		
	End Sub
	
	''' <summary>
	''' Nothing is sent without a connection, so the confirmation and the file save happen only
	''' online.
	''' </summary>
	Public Sub UpdateUserLizenz(mp As clsMap)		
	'###	App muß immer im Online modus sein !
		CheckInternetConnection(IdUserLizenzConfirmation, mp)
	End Sub
		
	''' <summary>
	''' An empty stored product matches the first branch, because any string starts with an empty
	''' string. If no product matches, PurchaseTimeEnd stays 0 and SavLizenzFileMap accepts it only
	''' if 0 lies after B4xDatetimeNow.
	''' </summary>
	Public Sub GetOwnedProductsOffline(mp As clsMap)
		Dim PurchaseTimeEnd As Long
		
		If Product_1year.StartsWith(lizenz.Product) Then
			PurchaseTimeEnd = lizenz.Lizenzend
			If IslicenseExpired(PurchaseTimeEnd) = True Then
				ShowMessageLizenzExpired(Product_1year)
			End If
		Else If Product_6month.StartsWith(lizenz.Product) Then
			PurchaseTimeEnd = lizenz.Lizenzend
			If IslicenseExpired(PurchaseTimeEnd) = True Then
				ShowMessageLizenzExpired(Product_6month)
			End If
		Else If Product_1month.StartsWith(lizenz.Product) Then
			PurchaseTimeEnd = lizenz.Lizenzend
			If IslicenseExpired(PurchaseTimeEnd) = True Then
				ShowMessageLizenzExpired(Product_1month)
			End If
		End If

		' Called even after the expiry message, so an expired license ends up marked invalid and
		' its file is removed.
		SavLizenzFileMap(mp,PurchaseTimeEnd)		
	End Sub
	
	''' <summary>
	''' Expired only when now is past the end and the first ten characters of both culture-formatted
	''' dates differ, so the end day itself still counts as valid.
	''' </summary>
	Private Function IslicenseExpired(PurchaseTimeEnd As Long) As Boolean
		
		Dim StringEnd As String = New DateTime(B4xDateTime(PurchaseTimeEnd))		
		Dim StringNow As String = New DateTime(DateTime.Now.Ticks)
		If B4xDatetimeNow > PurchaseTimeEnd And StringNow.Substring(0,10)<>StringEnd.Substring(0,10) Then
			IslicenseExpired=True
		Else
			IslicenseExpired=False
		End If
	End Function
	
	Private Sub SavLizenzFileMap(mp As clsMap,PurchaseTime As Long)
		' Both an empty map and an end time not in the future take the invalid branch.
		If mp.Size > 0 And PurchaseTime > B4xDatetimeNow Then		
			lizenz.MapToLizenzfile(mp,myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile)
			lizenz.RefreshLicense(mp)
			LicenseValidUpTo = New DateTime(B4xDateTime(PurchaseTime)).ToString("dd.MM.yyyy")
			' The remaining time is divided by ticks per day and rounded on assignment to Integer.
			lizenzday = (PurchaseTime- B4xDatetimeNow)/B4xTicksPerDay
			IsLicensevalid=True
		Else
			IsLicensevalid=False
			' RemoveLicenseFile raises LicenseInfo itself, so on this path the host gets the event
			' twice.
			RemoveLicenseFile		
		End If
		
		RaiseEvent LicenseInfo
	End Sub
	Private Sub ShowMessageLizenzExpired(ProductId As String)
		ShowMessage(ProductId)
	End Sub
	
	Private Sub ShowMessage(ProductId As String )		
		Select ProductId
			Case Product_1year
				MsgBox(language.Value("strYearLicenseExpired"), MsgBoxStyle.Critical+MsgBoxStyle.Question+MsgBoxStyle.MsgBoxSetForeground,language.Value("strLicenseExpired"))
			Case  Product_1month
				MsgBox(language.Value("strMonthLicenseExpired"), MsgBoxStyle.Critical+MsgBoxStyle.Question+MsgBoxStyle.MsgBoxSetForeground,language.Value("strLicenseExpired"))
			Case Product_6month
				MsgBox(language.Value("str6MonthsLicenseExpired"), MsgBoxStyle.Critical+MsgBoxStyle.Question+MsgBoxStyle.MsgBoxSetForeground,language.Value("strLicenseExpired"))
		End Select
	End Sub
	
	Public Sub RestoreTransactions
		Dim ProduktAuswahl As clsRestoreProdukt
		Dim akt As CustomDialog
		ProduktAuswahl=New clsRestoreProdukt
		' Prefilled from the current key without dashes; the user may replace it.
		ProduktAuswahl.txtLizenzkey.Text= lizenz.Lizenzkey.Replace("-","")
		ProduktAuswahl.lblInfoSelect.Text = language.Value("strInfoAboutLicensekey")
		akt=New CustomDialog(language.Value("strRestoreTransactions"),ProduktAuswahl,"OK",language.Value("strCancel"),"")
		akt.Size = New Size(450 * Scale,350 * Scale)
		' Only a Yes result with a non-empty key starts the lookup, which finishes under the job
		' name "CheckLizenz".
		If akt.ShowDialog = DialogResult.Yes And ProduktAuswahl.txtLizenzkey.Text <> ""  Then
			CheckInternetConnection(IdProductIdentifier,ProduktAuswahl.txtLizenzkey.Text)
		End If
	End Sub
	
	Public Sub RemoveLicenseFile()
		If File.Exists(myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile) Then
			File.Delete(myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile)
		End If
		MsgBox(language.Value("strLicenseTimeExpired"), MsgBoxStyle.Information+MsgBoxStyle.MsgBoxSetForeground, language.Value("strLicenseCheck"))		
		RaiseEvent LicenseInfo
	End Sub	
		
	Private Sub InfoAboutProductPurchased(lizenzkey As String)
		Dim ProduktAuswahl As clsRestoreProdukt
		Dim akt As CustomDialog
		ProduktAuswahl=New clsRestoreProdukt
		ProduktAuswahl.txtLizenzkey.Text= lizenz.Lizenzkey.Replace("-","")
		' Read-only because it only shows the key of the license just confirmed.
		ProduktAuswahl.txtLizenzkey.ReadOnly=True
		ProduktAuswahl.lblInfoSelect.Text = language.Value("strInfoAboutProductPurchased")
		akt=New CustomDialog(language.Value("strProductPurchased"),ProduktAuswahl,"OK","","")
		akt.Size = New Size(450 * Scale,300 * Scale)
		akt.ShowDialog
	End Sub
	
	Private Sub ProductCannotRestored()
		MsgBox(language.Value("strInfoAboutProductNotRestored"), MsgBoxStyle.Information+MsgBoxStyle.MsgBoxSetForeground, language.Value("strProductNotRestored"))
	End Sub

	Private Sub ShowTooManyInstallations()
		MsgBox(language.Value("strInfoTooManyInstallations"), MsgBoxStyle.Information+MsgBoxStyle.MsgBoxSetForeground, language.Value("strTooManyInstallations"))
	End Sub
	Private Sub ShowLicenseRestored()		
		RaiseEvent LicenseInfo

		MsgBox(language.Value("strInfoShowLicenseRestored"), MsgBoxStyle.Information+MsgBoxStyle.MsgBoxSetForeground, language.Value("strShowLicenseRestored"))
	End Sub
	
	''' <summary>
	''' Without a connection nothing is started and no event follows. The download of the public
	''' page only tests reachability; Tag carries Value to the second stage.
	''' </summary>
	Public Sub CheckInternetConnection(IdConnection As String, Value As Object)
		If IsInternetConnected Then
			Job1=New HttpJob
			Job1.Initialize(IdConnection)
			Job1.Download("http://www.google.com")
			Job1.Tag=Value
		End If
	End Sub

	''' <summary>
	''' Doubles single quotes so a value stays inside its quoted SQL literal, e.g. O'Neil becomes
	''' O''Neil.
	''' </summary>
	Private Function SqlEscape(Value As Object) As String
		Return Replace(CStr(Value), "'", "''")
	End Function

	''' <summary>
	''' IdProductIdentifier and IdCheckLizenz both use the job name "CheckLizenz", so a key lookup
	''' and a user lookup share one result handler.
	''' </summary>
	Public Sub ReadFromSQL(IdConnection As String,Value As Object)
		Job1=New HttpJob
		Select Case IdConnection		
			Case IdActivate
	'###	PHP-File erwartet ein Ergebnis 		
				Job1.Initialize("Activate")
				Job1.Tag=Value
				Job1.PostString(PHPFile & "?select=true","SELECT * FROM lizenz WHERE lizenzkey='" & SqlEscape(Value) & "'")
			Case IdLicenseValid
	'###	PHP-File erwartet ein Ergebnis 
				Job1.Initialize("IsLicenseValid")
				Job1.Tag=Value
				Job1.PostString(PHPFile & "?select=true","SELECT * FROM lizenz WHERE lizenzkey='" & SqlEscape(Value) & "'")
			Case IdAppPriceList
	'###	PHP-File erwartet ein Ergebnis 
				Job1.Initialize("AppPriceList")
				Job1.Tag=Value
				' The Products string becomes the selected column list and the first returned row
				' is passed on as prices.
				Job1.PostString(PHPFile & "?select=true","SELECT " & Value & " FROM AppPreise WHERE Package='" & PackageName & "'")
				
			Case IdCheckLizenz
	'###	PHP-File erwartet ein Ergebnis 
				Job1.Initialize("CheckLizenz")
				Job1.Tag=Value
				Job1.PostString(PHPFile & "?select=true","SELECT * FROM lizenz WHERE user_uid='" & SqlEscape(Value) & "' AND package='" & PackageName & "'")

			Case IdProductIdentifier
	'###	PHP-File erwartet ein Ergebnis 
				Job1.Initialize("CheckLizenz")
				Job1.Tag=Value
				Job1.PostString(PHPFile & "?select=true","SELECT * FROM lizenz WHERE lizenzkey='" & SqlEscape(Value) &"' AND package='" & PackageName & "'")
	
	  	End Select	      
	End Sub
	
	''' <summary>
	''' package, appname and lang come from the running application, the other columns from the map.
	''' The map travels in Tag so the "LizenzConfirmation" completion can save it.
	''' </summary>
	Private Sub UserLizenzConfirmation(mp As clsMap)
		Job1=New HttpJob
		Dim strsql As String=""
		strsql = strsql & "package='" & PackageName & "',"
		strsql = strsql & "appname='" & My.Application.Info.ProductName & "',"
		strsql = strsql & "user_uid='" & SqlEscape(mp.GetKey("user_uid")) & "',"
		strsql = strsql & "lizenzkey='" & SqlEscape(mp.GetKey("lizenzkey")) & "',"
		strsql = strsql & "restorecount='" & SqlEscape(mp.GetKey("restorecount")) & "',"
		strsql = strsql & "anfragedatum='" & SqlEscape(mp.GetKey("anfragedatum")) & "',"
		strsql = strsql & "lizenzstart='" & SqlEscape(mp.GetKey("lizenzstart")) & "',"
		strsql = strsql & "lizenzend='" & SqlEscape(mp.GetKey("lizenzend")) & "',"
		strsql = strsql & "product='" & SqlEscape(mp.GetKey("product")) & "',"
		strsql = strsql & "devicename='" & SqlEscape(mp.GetKey("devicename")) & "',"
		strsql = strsql & "lang='" & language.Preferred & "'"
		Job1.Initialize("LizenzConfirmation")
		Job1.Tag=mp
		Job1.PostString(PHPFile,"UPDATE lizenz SET " & strsql & " WHERE user_uid='" & SqlEscape(mp.GetKey("user_uid")) & "' AND lizenzkey='" & SqlEscape(mp.GetKey("lizenzkey")) & "'")
	End Sub

	''' <summary>
	''' Unlike UserLizenzConfirmation, every column comes from the map and the WHERE clause also
	''' filters on package. No Tag is set, and JobDone has no success case for "UpdateLizenz".
	''' </summary>
	Private Sub UpdateLizenz(mp As clsMap)
		Job1=New HttpJob
		Dim strsql As String=""
		strsql = strsql & "package='" & SqlEscape(mp.GetKey("package")) & "',"
		strsql = strsql & "appname='" & SqlEscape(mp.GetKey("appname")) & "',"
		strsql = strsql & "user_uid='" & SqlEscape(mp.GetKey("user_uid")) & "',"
		strsql = strsql & "lizenzkey='" & SqlEscape(mp.GetKey("lizenzkey")) & "',"
		strsql = strsql & "restorecount='" & SqlEscape(mp.GetKey("restorecount")) & "',"
		strsql = strsql & "anfragedatum='" & SqlEscape(mp.GetKey("anfragedatum")) & "',"
		strsql = strsql & "lizenzstart='" & SqlEscape(mp.GetKey("lizenzstart")) & "',"
		strsql = strsql & "lizenzend='" & SqlEscape(mp.GetKey("lizenzend")) & "',"
		strsql = strsql & "product='" & SqlEscape(mp.GetKey("product")) & "',"
		strsql = strsql & "devicename='" & SqlEscape(mp.GetKey("devicename")) & "',"
		strsql = strsql & "lang='" & SqlEscape(mp.GetKey("lang")) & "'"

		Job1.Initialize("UpdateLizenz")
		Job1.PostString(PHPFile,"UPDATE lizenz SET " & strsql & " WHERE user_uid='" & SqlEscape(mp.GetKey("user_uid")) & "' AND lizenzkey='" & SqlEscape(mp.GetKey("lizenzkey")) & "'" &	 " AND package='" & PackageName & "'")
	End Sub
	
	Private Sub Job1_JobDone(Job As HttpJob) Handles Job1.JobDone
		Dim parser As JSONParser
		parser = New JSONParser
		If Job.Success Then
			Dim res As String = Job.GetString
			' Parsed for every job, though probe jobs ignore the parser and only pass Tag on.
			parser.Initialize(res)
			Select Job.JobName
				Case IdActivate
					ReadFromSQL(IdActivate,Job.Tag)
				Case "Activate"
					Dim items As List(Of clsMap)
					items=parser.NextArray
					If items.Count>0 Then
						Dim List As clsMap
						List=items(0)
						' Only the first row of the result is raised; an empty result raises
						' nothing.
						RaiseEvent LicenseConfirmation(List)
					End If
				Case IdLicenseValid
					ReadFromSQL(IdLicenseValid, Job.Tag)
				Case "IsLicenseValid"
					Dim items As List(Of clsMap)
					items=parser.NextArray
					If items.Count>0 Then
						Dim List As clsMap
						List=items(0)
						' The server row replaces the loaded license before it is checked for
						' expiry and saved.
						lizenz.RefreshLicense(List)
		  				GetOwnedProductsOffline(List)					
					End If	
				Case IdAppPriceList
					ReadFromSQL(IdAppPriceList, Job.Tag)
				Case "AppPriceList"
					Dim items As List(Of clsMap)
					items=parser.NextArray
					If items.Count>0 Then
						Dim List As clsMap
						List=items(0)
						RaiseEvent RequestProductsInformation(List)
					End If	
				Case IdUserLizenzConfirmation
					UserLizenzConfirmation(Job.Tag)
				Case "LizenzConfirmation"
					Dim mp As clsMap
					mp=Job.Tag
					InfoAboutProductPurchased(mp.GetKey("lizenzkey"))
					' The end time is read from the map as posted, so the local file matches what
					' was sent to the server.
					SavLizenzFileMap(mp,mp.GetKey("lizenzend"))
				Case IdCheckLizenz
					ReadFromSQL(IdCheckLizenz,Job.Tag)
				Case "CheckLizenz"
					Dim items As List(Of clsMap)
					items=parser.NextArray
					If items.Count>0 Then
						Dim List As clsMap, lizenzend As Long
						List=items(0)
						LizenzEnd = List.GetKey("lizenzend")
						' Current time is turned into milliseconds since 1970 (ticks are 100 ns,
						' hence /10000), and the rounded quotient keeps a value just below zero at
						' 0, which still passes the > -1 test.
						lizenzday=(LizenzEnd- (DateTime.Now.Ticks - (New DateTime(1970, 01, 01,0,0,0)).Ticks) / 10000)/ B4xTicksPerDay
						If lizenzday > -1 Then
							' With a license file present, this device is already registered, so
							' the row is written without counting a restore.
							If File.Exists(myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile) Then
									IsLicensevalid = True
									lizenz.MapToLizenzfile(List,myUserAppDataPath & "\" & PathConfic & "\" & Lizenzfile)
							Else
								' devicename holds device MAC addresses joined by ";". The current
								' one is added at the front unless the text already contains it.
								Dim restoreDeviceName As String = List.GetKey("devicename")
								Dim actMacAdr As String = MacAddress
								
								If restoreDeviceName = "" Then
									restoreDeviceName = actMacAdr
								Else
									If Not restoreDeviceName.Contains(actMacAdr) Then
										restoreDeviceName = actMacAdr & ";" & restoreDeviceName
									End If				
								End If
								' Counts entries after the addition, e.g. "B;C;D" with current
								' device A becomes "A;B;C;D", gives 4 and is refused; an empty
								' list gives 1.
								Dim restorecount As Integer = restoreDeviceName.ToString.Split(";").Length
								If restorecount < 4 Then
									Dim mp As clsMap = New clsMap
									mp.Put("package",List.GetKey("package"))
									mp.Put("appname",List.GetKey("appname"))
									mp.Put("product",List.GetKey("product"))
									mp.Put("user_uid",List.GetKey("user_uid"))
									mp.Put("anfragedatum",List.GetKey("anfragedatum"))
									mp.Put("lizenzstart",List.GetKey("lizenzstart"))
									mp.Put("lizenzend",List.GetKey("lizenzend"))
									mp.Put("lizenzkey",List.GetKey("lizenzkey"))
									mp.Put("restorecount",restorecount)
									mp.Put("devicename",restoreDeviceName)
									mp.Put("lang",List.GetKey("lang"))
									' Stores the restored key in the manager's settings as well as
									' in the file.
									manager.SetString("lizenzkey",List.GetKey("lizenzkey"))
									' Saved locally before the server update is posted, so the
									' file does not wait for that update to finish.
									SavLizenzFileMap(mp,mp.GetKey("lizenzend"))		
									UpdateLizenz(mp)
									ShowLicenseRestored
								Else 
									ShowTooManyInstallations
								End If
							End If
						Else
							IsLicensevalid = False
							RemoveLicenseFile
						End If
					Else
						ProductCannotRestored
					End If
				Case IdProductIdentifier
					ReadFromSQL(IdProductIdentifier,Job.Tag)
			End Select
		Else
			Select Job.JobName
				' Only a failed validity probe falls back to the stored license map. Any other
				' failure, including a failed query, shows the no-internet toast.
				Case IdLicenseValid
					GetOwnedProductsOffline(lizenz.LizenzMap)
				Case Else
					Dim ShowMessage As ToastMessageShow
					ShowMessage=New ToastMessageShow(language.Value("strNoInternet"),"")
					ShowMessage.Show
			End Select
				
		End If
		' Released on success and failure alike, after the handler is done with the result and
		' Tag.
		Job.Release
	End Sub	
End Class
