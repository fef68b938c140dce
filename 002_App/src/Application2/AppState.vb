Imports Localization3

Namespace Application2
    ''' <summary>
    ''' The program's shared state: the connection holder, the signed-in user, the results that a
    ''' dialog hands to the form that opened it, and the notification hub.
    ''' </summary>
    Friend NotInheritable Class AppState
        Private Sub New()
        End Sub

        ''' <summary>The connection holder, loaded from the settings file when first used.</summary>
        Public Shared ddt As Configuration.SettingsLoader = LoadSettings()
        ''' <summary>The signed-in user.</summary>
        Public Shared CurrentUser As New App.Workflow.WorkflowState
        Public Shared Events As New Global.Events.EventHub

        ''' <summary>Signed-in user name and password, and the INI values read at login.</summary>
        Public Shared UserName As String = ""
        Public Shared UserPassword As String = ""
        Public Shared dcv As String = ""
        Public Shared dcw As String = ""
        ''' <summary>The working date: the server's date at login.</summary>
        Public Shared WorkingDate As Date = Now

        ''' <summary>Dialog results, each set by the dialog and read by the form that opened it.</summary>
        Public Shared CurrentState As Object
        Public Shared CurrentItem As Object
        Public Shared CurrentCalibration As Object
        Public Shared CalibrationChanged As Boolean
        Public Shared CurrentDetail As Object
        Public Shared DetailChanged As Boolean
        Public Shared data1 As Object
        Public Shared DataChanged As Boolean
        Public Shared InputText As String = ""
        Public Shared CurrentInitState As Object
        Public Shared EditedRecord As Object
        Public Shared PeriodText As String = ""

        ''' <summary>Registration state of this copy: ResourceLookup 3298 once bound.</summary>
        Private Shared _state As String = ""

        ''' <summary>The program's settings file.</summary>
        Public Shared ReadOnly Property IniFilePath As String
            Get
                Return Application.StartupPath & ResourceLookup.GetString(3586)
            End Get
        End Property

        Private Shared Function LoadSettings() As Configuration.SettingsLoader
            Dim loader As New Configuration.SettingsLoader()
            loader.TryLoad()
            Return loader
        End Function

        Public Shared Sub GetState(ByRef state As String)
            state = _state
        End Sub

        Public Shared Function des(ByVal text As Object, ByVal key As String) As String
            Return New StringCrypto.StringCipher(key).Decrypt(CStr(text))
        End Function

        Public Shared Function der(ByVal text As String, ByVal key As String) As String
            Return New StringCrypto.StringCipher(key).Encrypt(text)
        End Function

        Public Shared Function dem(ByVal path As String) As Boolean
            Return IO.File.Exists(path)
        End Function

        ''' <summary>The theme and the two-language text table.</summary>
        Public Shared Theme As New App.ThemeLoader
        Public Shared LanguageStrings As New Localization.ResourceTable

        ''' <summary>The stored password: the settings file's password entry, kept encrypted.</summary>
        Public Shared Function GetStoredPassword() As String
            Return IniFileNative.IniFile.ReadValue(IniFilePath, ResourceLookup.GetString(3828), ResourceLookup.GetString(3912), "")
        End Function

        Public Shared Sub SaveStoredPassword(ByVal encrypted As String)
            IniFileNative.IniFile.WriteValue(IniFilePath, ResourceLookup.GetString(3828), ResourceLookup.GetString(3912), encrypted)
        End Sub

        ''' <summary>Machine binding: codes of this copy (MachineCode: the hardware id the splash reads) and the binding service, which is not to be had.</summary>
        Public Shared BindCode As String = ""
        Public Shared MachineCode As String = ""
        Public Shared ServiceKey As String = ""
        Private Shared _savedCode As String = ""

        Public Shared Function BuildRequest(ByVal text As String, ByVal key As String) As String
            Return der(text, key)
        End Function

        Public Shared Function QueryBindCode(ByVal code As String, ByVal key As String) As String
            Return Stubs.BindingService.Query(code, key)
        End Function

        Public Shared Function GetSavedCode() As String
            Return _savedCode
        End Function

        '''<summary>Kept once the binding service answered with this machine's code: the copy is bound.</summary>
        Public Shared Sub SaveBindCode(ByVal code As String)
            _savedCode = code
            _state = ResourceLookup.GetString(3298)
        End Sub

        Public Structure Script
            Public Name As String
            Public Content As String
        End Structure

        Public Structure DataItem
            Public Name As String
        End Structure

        Public Shared Scripts As Script() = New Script() {}
        Public Shared DataItems As DataItem() = New DataItem() {}

        ''' <summary>What the splash gathers: the sound device flag, the machine's fingerprint parts and keys.</summary>
        Public Shared dde As Boolean
        Public Shared dco As String = ""
        Public Shared dcp As String = ""
        Public Shared dct As String = ""
        Public Shared dcq As String()
        Public Shared dcr As String()
        Public Shared dcs As String()

        ''' <summary>Empties the fingerprint lists before the splash fills them from index 1.</summary>
        Public Shared Sub dek()
            dcq = New String(0) {}
            dcr = New String(0) {}
            dcs = New String(0) {}
        End Sub

        ''' <summary>The signed-in Windows user of this machine.</summary>
        Public Shared Function det() As String
            Return Environment.UserName
        End Function

        ''' <summary>This machine's name.</summary>
        Public Shared Function deu() As String
            Return Environment.MachineName
        End Function

        ''' <summary>A login entry as it is checked: without surrounding blanks.</summary>
        Public Shared Function dev(ByVal text As String) As String
            Return Trim(text)
        End Function

        ''' <summary>Whether the first run registered the program's file type (ResourceLookup 13134 once done).</summary>
        Public Shared Function dfg() As String
            Return au.StoreHelper.fce(ResourceLookup.GetString(13226)).fbw
        End Function

        Public Shared Sub dfh(ByVal value As String)
            Dim item As New at.DataItem
            item.fbv = ResourceLookup.GetString(13226)
            item.fbw = value
            au.StoreHelper.fcg(item)
        End Sub

        Public Structure ImportItem
            Public Label As Global.Models.ResizableLabel
            Public Kind As String
            Public IsActive As Boolean
            Public Content As String
            Public Text As String
            Public Location As System.Drawing.Point
            Public Size As System.Drawing.Size
            Public Font As System.Drawing.Font
            Public Image As System.Drawing.Image
            Public StartPoint As System.Drawing.Point
            Public EndPoint As System.Drawing.Point
        End Structure

        Public Structure ControlState
            Public Items As ImportItem()
            Public PanelSize As System.Drawing.Size
        End Structure
    End Class
End Namespace
