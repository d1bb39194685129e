Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class texty

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TiskObalek.texty", GetType(texty).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Free version (Limit 20 envelopes/labels).
        '''</summary>
        Public Shared ReadOnly Property about_licence_full() As String
            Get
                Return ResourceManager.GetString("about_licence_full", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Free version (Limit 20 envelopes/labels)
        '''Please buy full version by clicking the button on the About version.
        '''</summary>
        Public Shared ReadOnly Property about_licence_lite() As String
            Get
                Return ResourceManager.GetString("about_licence_lite", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Do you want printing this folder(s)?.
        '''</summary>
        Public Shared ReadOnly Property do_you_want_print_folder() As String
            Get
                Return ResourceManager.GetString("do_you_want_print_folder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to You must name a label folder.
        '''</summary>
        Public Shared ReadOnly Property folder_address_is_empty() As String
            Get
                Return ResourceManager.GetString("folder_address_is_empty", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Name of folder all ready exists.
        '''</summary>
        Public Shared ReadOnly Property folder_address_not_empty() As String
            Get
                Return ResourceManager.GetString("folder_address_not_empty", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image isnt in the folder .
        '''</summary>
        Public Shared ReadOnly Property ImageIsntInFolder() As String
            Get
                Return ResourceManager.GetString("ImageIsntInFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Isn&apos;t select address or folder.
        '''</summary>
        Public Shared ReadOnly Property isnt_select_address_or_folder() As String
            Get
                Return ResourceManager.GetString("isnt_select_address_or_folder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to You can&apos;t delete last template.
        '''</summary>
        Public Shared ReadOnly Property last_templ_warning() As String
            Get
                Return ResourceManager.GetString("last_templ_warning", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Free Version (Limit 20 envelopes).
        '''</summary>
        Public Shared ReadOnly Property lite_version_withoutLogo() As String
            Get
                Return ResourceManager.GetString("lite_version_withoutLogo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Logo picture isn&apos;t set.
        '''</summary>
        Public Shared ReadOnly Property LogoPathEmpty() As String
            Get
                Return ResourceManager.GetString("LogoPathEmpty", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nedostupný soubor na URL.
        '''</summary>
        Public Shared ReadOnly Property nedostupny_soubor_url() As String
            Get
                Return ResourceManager.GetString("nedostupny_soubor_url", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Prosím vyplňte textové pole.
        '''</summary>
        Public Shared ReadOnly Property not_empty_string() As String
            Get
                Return ResourceManager.GetString("not_empty_string", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nejsou nalezeny žádné tiskárny.
        '''</summary>
        Public Shared ReadOnly Property not_printer() As String
            Get
                Return ResourceManager.GetString("not_printer", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preview.
        '''</summary>
        Public Shared ReadOnly Property oFrmDialogPreview_Text() As String
            Get
                Return ResourceManager.GetString("oFrmDialogPreview_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Prosím vyberte adresu pro tisk.
        '''</summary>
        Public Shared ReadOnly Property please_select_address() As String
            Get
                Return ResourceManager.GetString("please_select_address", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Prosím vyberte složku z menu nebo kliknutím na symbol složky.
        '''</summary>
        Public Shared ReadOnly Property please_select_folder() As String
            Get
                Return ResourceManager.GetString("please_select_folder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Print envelope.
        '''</summary>
        Public Shared ReadOnly Property print_envelope() As String
            Get
                Return ResourceManager.GetString("print_envelope", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Print labels.
        '''</summary>
        Public Shared ReadOnly Property print_labels() As String
            Get
                Return ResourceManager.GetString("print_labels", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preview befor printing.
        '''</summary>
        Public Shared ReadOnly Property print_labels_preview_befor_printing() As String
            Get
                Return ResourceManager.GetString("print_labels_preview_befor_printing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot save without selecting or creating a template.
        '''</summary>
        Public Shared ReadOnly Property save_template_without_templ() As String
            Get
                Return ResourceManager.GetString("save_template_without_templ", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Text is not unique.
        '''</summary>
        Public Shared ReadOnly Property string_is_not_unique() As String
            Get
                Return ResourceManager.GetString("string_is_not_unique", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to mCount addresses were added to the group mGroup..
        '''</summary>
        Public Shared ReadOnly Property to_groups_added_records() As String
            Get
                Return ResourceManager.GetString("to_groups_added_records", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Template name used. Choose another name.
        '''</summary>
        Public Shared ReadOnly Property unique_templ() As String
            Get
                Return ResourceManager.GetString("unique_templ", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
