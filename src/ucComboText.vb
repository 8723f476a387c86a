''' <summary>
''' A user control that pairs a combo box value and a text box with the MenuId and MenuCaption of a
''' CParQMenu parameter, found in myReaderSettings by Key. updateFromParameter and
''' updateControlValue copy the stored values into the controls with bUpdating set, so the change
''' handlers do not recompute the highlight. User edits call Changed, which compares the controls
''' with the stored parameter, and HighLight switches the caption font to match.
''' updateParameterValue passes the control to the parameter's updateFromControl. Mouse events on
''' the caption label are raised again with the control as sender.
''' </summary>
Public Class ucComboText
    Implements IParameterControl

    Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Shadows Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    Shadows Event MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    Private m_id As Integer

    Public Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property

    ''' <summary>
    ''' The combo's own sender is passed on unchanged. The event fires even during programmatic
    ''' loads; only the highlight is held back.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(sender, e)
        If Not bUpdating Then HighLight = Changed()

    End Sub

    Public Property itemData() As Integer
        Get
            ' SelectedValue is an Object and is returned as an Integer here.
            Return ComboBox1.SelectedValue
        End Get
        Set(ByVal value As Integer)
            ComboBox1.SelectedValue = value
        End Set
    End Property
    Public Function itemText() As String
        Return ComboBox1.Text
    End Function


    ''' <summary>
    ''' Text is redirected to the text box, not the control's own text, so Changed compares the text
    ''' box with MenuCaption.
    ''' </summary>
    Public Overrides Property [Text]() As String
        Get
            Return TextBox1.Text
        End Get
        Set(ByVal value As String)
            TextBox1.Text = value
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return LabelCaption.Text
        End Get
        Set(ByVal value As String)
            LabelCaption.Text = value
        End Set
    End Property
    Private m_key As String
    Public Property Key() As String Implements IParameterControl.Key
        Get
            Return m_key
        End Get
        Set(ByVal value As String)
            m_key = value
        End Set
    End Property
    Private m_highLight As Boolean
    ''' <summary>
    ''' The fonts are taken from the LabelFontHilite and LabelFont labels, so the two looks are set
    ''' on those labels.
    ''' </summary>
    Public Property HighLight() As Boolean
        Get
            Return m_highLight
        End Get
        Set(ByVal value As Boolean)
            m_highLight = value
            If m_highLight Then
                LabelCaption.Font = LabelFontHilite.Font
            Else
                LabelCaption.Font = LabelFont.Font
            End If
        End Set
    End Property
    Public Sub UpdateHighLight()
        HighLight = Changed()
    End Sub
    Private m_parameter As CParameter
    Public Property Parameter() As CParameter Implements IParameterControl.Parameter
        Get
            Return m_parameter
        End Get
        Set(ByVal value As CParameter)
            m_parameter = value

        End Set
    End Property
    ''' <summary>
    ''' True only while stored values are being copied into the controls, so that the TextChanged
    ''' and SelectedIndexChanged handlers skip Changed.
    ''' </summary>
    Private bUpdating As Boolean
    Public Sub updateFromParameter() Implements IParameterControl.updateFromParameter
        'update control properties from exisitng parameter
        If (Not m_parameter Is Nothing) Then
            bUpdating = True
            ' DirectCast throws if the parameter is not a CParQMenu.
            With DirectCast(m_parameter, CParQMenu)
                Me.itemData = .MenuId
                Me.Text = .MenuCaption
            End With
            bUpdating = False

        End If
    End Sub
    Public Sub updateControlValue()

        Dim parm As CParameter
        parm = myReaderSettings.FindParameterFromKey(Me.Key)
        If Not parm Is Nothing Then
            bUpdating = True
            With DirectCast(parm, CParQMenu)
                Me.itemData = .MenuId
                Me.Text = .MenuCaption
                ' Cleared directly because bUpdating stops the change handlers from recomputing
                ' the highlight.
                Me.HighLight = False
            End With
            bUpdating = False

        End If
    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Not bUpdating Then HighLight = Changed()

    End Sub

    Private Sub updateParameter()

    End Sub
    Public Sub updateParameterValue()
        Dim parm As CParameter
        parm = myReaderSettings.FindParameterFromKey(Me.Key)
        If Not parm Is Nothing Then
            ' The parameter reads its new values from this control.
            parm.updateFromControl(Me)
        End If
    End Sub

    Private Sub LabelCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCaption.MouseEnter
        ' Me replaces the label as sender, so listeners see the whole control.
        RaiseEvent MouseEnter(Me, e)
    End Sub

    Private Sub LabelCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCaption.MouseLeave
        RaiseEvent MouseLeave(Me, e)
    End Sub

    'setting is changed if it's value differes from it's parameter setting
    Public Function Changed() As Boolean
        ' Example: with a stored MenuId of 3 and MenuCaption "Main", a combo value of 3 with text
        ' "Main" gives False, and text "Main2" gives True. If no parameter matches Key or it is
        ' not a CParQMenu, the function ends without a Return and gives the default False.
        Dim parm As CParameter
        parm = myReaderSettings.FindParameterFromKey(Me.Key)
        If Not parm Is Nothing Then
            If TypeOf parm Is CParQMenu Then
                With DirectCast(parm, CParQMenu)
                    If Me.itemData <> .MenuId Then
                        Return True
                    ElseIf Not Me.Text = .MenuCaption Then
                        Return True
                    Else
                        Return False
                    End If

                End With

            End If
        End If

    End Function

End Class
