Imports System.Text.Json
Imports System.IO

Module SettingsManager

    ''' <summary>
    ''' The file name is relative, so it resolves against the current working directory, which
    ''' LoadSettings shares.
    ''' </summary>
    Public Sub MentesLastData(ByVal form As Form)
        ' JSON fájl neve, ahová a beállításokat mentjük
        Dim jsonFile As String = "i-lastdata.json"

        ' Beállítások tárolása
        Dim settings As New Dictionary(Of String, Dictionary(Of String, Object))()

        ' Ha már van JSON fájl, töltsük be
        If File.Exists(jsonFile) Then
            ' Existing sections are read first so that saving one form keeps the entries of every
            ' other form in the file. A file that does not parse is replaced by this form's section.
            Try
                settings = JsonSerializer.Deserialize(Of Dictionary(Of String, Dictionary(Of String, Object)))(File.ReadAllText(jsonFile))
            Catch ex As JsonException
            End Try
        End If

        ' Form vezérlők mentése
        Dim formSettings As New Dictionary(Of String, Object)()
        ProcessControls(form.Controls, formSettings)
        ' This form's section is replaced as a whole, so a control that no longer exists drops out
        ' of the file.
        settings(form.Name) = formSettings

        ' Beállítások mentése JSON fájlba
        Dim json As String = JsonSerializer.Serialize(settings, New JsonSerializerOptions With {.WriteIndented = True})
        File.WriteAllText(jsonFile, json)
    End Sub

    Public Sub LoadSettings(ByVal form As Form)
        ' JSON fájl neve
        Dim jsonFile As String = "i-lastdata.json"

        If File.Exists(jsonFile) Then
            Dim json As String = File.ReadAllText(jsonFile)
            Dim settings As New Dictionary(Of String, Dictionary(Of String, Object))()

            ' Biztonságos deszerializálás
            Try
                ' Values typed as Object come back as JsonElement, so the JsonElement branch below
                ' is the usual path when reading the file.
                settings = JsonSerializer.Deserialize(Of Dictionary(Of String, Dictionary(Of String, Object)))(json)
            Catch ex As Exception
                MessageBox.Show("Hiba történt a JSON beolvasása közben. Ellenőrizd a fájl szerkezetét!", "Hiba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A malformed file restores nothing and is left unchanged.
                Return
            End Try

            ' Kiolvassuk a beállításokat
            If settings.ContainsKey(form.Name) Then
                Dim formSettings = settings(form.Name)
                ProcessLoadControls(form.Controls, formSettings)
            End If
        End If
    End Sub

    ' Rekurzív metódus a vezérlők elérésére
    Private Sub ProcessControls(ByVal controls As Control.ControlCollection, ByVal settings As Dictionary(Of String, Object))
        ' Saját lista a kihagyandó vezérlőkhöz
        Dim skipList As New List(Of String) From {"Label1", "Label2", "LabelStorage", "LabelDLStatus", "LabelInterval", "LabelServer", "CustomTitleLabel"}

        ' All nested controls share one flat dictionary keyed by name; if two controls share a
        ' name, the one visited later wins.
        For Each ctrl As Control In controls
            ' Ellenőrzés, hogy a vezérlő neve ne legyen "HidenTXT", "TextBoxJson" vagy "txtOutput"
            If ctrl.Name = "HidenTXT" OrElse ctrl.Name = "TextBoxJson" OrElse ctrl.Name = "txtOutput" Then
                ' Continue For also skips the child walk below, so nothing inside a skipped
                ' control is saved.
                Continue For
            End If

            ' Ellenőrizzük, hogy a vezérlő neve benne van-e a skipList-ben
            If TypeOf ctrl Is Label AndAlso skipList.Contains(ctrl.Name) Then
                Continue For
            End If

            ' Elmentjük az értékeiket
            If TypeOf ctrl Is TextBox Then
                settings(ctrl.Name) = DirectCast(ctrl, TextBox).Text
            ElseIf TypeOf ctrl Is ComboBox Then
                settings(ctrl.Name) = DirectCast(ctrl, ComboBox).Text
            ElseIf TypeOf ctrl Is CheckBox Then
                settings(ctrl.Name) = DirectCast(ctrl, CheckBox).Checked
            ElseIf TypeOf ctrl Is RadioButton Then
                settings(ctrl.Name) = DirectCast(ctrl, RadioButton).Checked
            ElseIf TypeOf ctrl Is Label Then
                settings(ctrl.Name) = DirectCast(ctrl, Label).Text
            End If

            If ctrl.HasChildren Then
                ProcessControls(ctrl.Controls, settings)
            End If
        Next
    End Sub

    ' Rekurzív metódus a vezérlők feltöltéséhez JSON-ból
    Private Sub ProcessLoadControls(ByVal controls As Control.ControlCollection, ByVal settings As Dictionary(Of String, Object))
        ' Saját lista a kihagyandó vezérlőkhöz
        Dim skipList As New List(Of String) From {"Label1", "Label2", "titleLabel"}

        For Each ctrl As Control In controls
            ' Csak akkor próbáljuk feltölteni az értéket, ha az elem szerepel a JSON-ben
            If settings.ContainsKey(ctrl.Name) Then
                Dim value = settings(ctrl.Name)

                ' Ellenőrizzük, hogy a vezérlő neve ne legyen a kihagyandó listában
                If TypeOf ctrl Is Label AndAlso skipList.Contains(ctrl.Name) Then
                    Continue For
                End If

                ' Ellenőrizzük, hogy a JsonElement típusú-e
                If TypeOf value Is JsonElement Then
                    Dim jsonElement As JsonElement = DirectCast(value, JsonElement)

                    If TypeOf ctrl Is TextBox Then
                        ' The JSON value kind must match the control, because GetString and
                        ' GetBoolean throw otherwise, outside the Try above.
                        DirectCast(ctrl, TextBox).Text = jsonElement.GetString()
                    ElseIf TypeOf ctrl Is ComboBox Then
                        DirectCast(ctrl, ComboBox).Text = jsonElement.GetString()
                    ElseIf TypeOf ctrl Is CheckBox Then
                        DirectCast(ctrl, CheckBox).Checked = jsonElement.GetBoolean() ' Az érték: 'true' vagy 'false'
                    ElseIf TypeOf ctrl Is RadioButton Then
                        ' A changed Checked value raises CheckedChanged during loading, and a
                        ' RadioButton set to true with AutoCheck unchecks its siblings in the same
                        ' container.
                        DirectCast(ctrl, RadioButton).Checked = jsonElement.GetBoolean() ' Az érték: 'true' vagy 'false'
                    ElseIf TypeOf ctrl Is Label Then
                        DirectCast(ctrl, Label).Text = jsonElement.GetString()
                    End If
                Else
                    ' Ha nem JsonElement, akkor közvetlen érték behelyettesítése
                    If TypeOf ctrl Is TextBox Then
                        DirectCast(ctrl, TextBox).Text = value.ToString()
                    ElseIf TypeOf ctrl Is ComboBox Then
                        DirectCast(ctrl, ComboBox).Text = value.ToString()
                    ElseIf TypeOf ctrl Is CheckBox Then
                        DirectCast(ctrl, CheckBox).Checked = Convert.ToBoolean(value)
                    ElseIf TypeOf ctrl Is RadioButton Then
                        DirectCast(ctrl, RadioButton).Checked = Convert.ToBoolean(value)
                    ElseIf TypeOf ctrl Is Label Then
                        DirectCast(ctrl, Label).Text = value.ToString()
                    End If
                End If
            End If

            ' Ha a vezérlőnek gyermekei vannak, rekurzívan folytatjuk
            If ctrl.HasChildren Then
                ProcessLoadControls(ctrl.Controls, settings)
            End If
        Next
    End Sub

End Module
