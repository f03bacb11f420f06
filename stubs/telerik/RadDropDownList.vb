' Stand-in for Telerik UI for WinForms, built on WinForms controls: a combo box.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Telerik.WinControls.UI.Data

Namespace Telerik.WinControls.UI.Data

    ''' <summary>Arguments of RadDropDownList.SelectedIndexChanged: the new index, or -1.</summary>
    Public Class PositionChangedEventArgs
        Inherits EventArgs

        Private ReadOnly myPosition As Integer

        Public Sub New(position As Integer)
            myPosition = position
        End Sub

        Public ReadOnly Property Position As Integer
            Get
                Return myPosition
            End Get
        End Property
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>An entry of a RadDropDownList; the list shows its Text.</summary>
    Public Class RadListDataItem
        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>What RadDropDownList.GetChildAt(0) returns; its DropDownStyle is the list's.</summary>
    Public Class RadDropDownListElement
        Private ReadOnly myOwner As RadDropDownList

        Friend Sub New(owner As RadDropDownList)
            myOwner = owner
        End Sub

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return myOwner.DropDownStyle
            End Get
            Set(value As RadDropDownStyle)
                myOwner.DropDownStyle = value
            End Set
        End Property

        ''' <summary>Kept for the designer; the font is the list's Font.</summary>
        Public Property CustomFont As String = ""
    End Class

    ''' <summary>
    ''' A WinForms ComboBox. The user may type any Text unless DropDownStyle is DropDownList. Items
    ''' takes strings or RadListDataItems.
    ''' </summary>
    Public Class RadDropDownList
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly myElement As RadDropDownListElement

        Public Shadows Event SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs)

        Public Sub New()
            myElement = New RadDropDownListElement(Me)
            AutoCompleteSource = AutoCompleteSource.ListItems
        End Sub

        Public Shadows Property DropDownStyle As RadDropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, RadDropDownStyle.DropDownList, RadDropDownStyle.DropDown)
            End Get
            Set(value As RadDropDownStyle)
                MyBase.DropDownStyle = If(value = RadDropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Function GetChildAt(index As Integer) As RadDropDownListElement
            Return myElement
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedIndexChanged(Me, New PositionChangedEventArgs(SelectedIndex))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
