' Loads one template text record by its id, shows its name and content in two controls, and on
' confirmation writes the edited values back into that same object, which callers read through
' TemplateText. The constructor fills the controls, OK validates before copying back, and Cancel
' leaves the object as loaded.
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO

Public Class frmEditTemplateText

    ''' <summary>
    ''' Set once in the constructor; OK changes this object in place rather than replacing it.
    ''' </summary>
    Private _templateText As TemplateText

    Public Property TemplateText As TemplateText
        Get
            Return _templateText
        End Get
        Private Set(ByVal value As TemplateText)
            _templateText = value
        End Set
    End Property


    ''' <summary>
    ''' Initialisierung Formularklasse (Vorlagentext)
    ''' </summary>
    ''' <param name="TemplateTextId">Id des Vorlagentextes (SIMP_TemplateText)</param>
    Public Sub New(ByVal TemplateTextId As Integer)
        InitializeComponent()

        ' Laden
        _templateText = SimplyShippingIO.GetTemplateText(TemplateTextId, AppUser)

        ' Anzeigen
        DDX(False)
    End Sub


    ''' <summary>
    ''' Bearbeitung abbrechen
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Callers see Abort, not OK, so they can tell the edits were not applied.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Bearbeitung ausführen
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' If any child control fails validation, nothing is copied and the dialog stays open.
        If ValidateChildren() Then
            DDX(True)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox(My.Resources.MSG_PUBLIC_1, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' DDX => From Data Element to Control Variable and vice versa
    ''' </summary>
    Private Sub DDX(ByVal Direction As Boolean)

        If Direction Then
            _templateText.Name = TextDataIOTemplateTextName.ValueText
            ' Double quotes are removed from the content, so 'Dear "Customer"' becomes 'Dear
            ' Customer'; the name is copied unchanged.
            _templateText.Content = RichTextBoxTemplateTextContent.Text.Replace("""", String.Empty)
        Else
            ' The False direction runs only from the constructor, right after loading.
            TextDataIOTemplateTextName.ValueText = _templateText.Name
            RichTextBoxTemplateTextContent.Text = _templateText.Content
        End If

    End Sub

End Class
