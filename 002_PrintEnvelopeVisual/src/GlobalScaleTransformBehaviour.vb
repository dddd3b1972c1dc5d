' Lets XAML mark elements as scaled and drive one scale factor shared by all of them. Setting
' IsScaled to True records the element in a shared list of weak references and gives it a
' LayoutTransform at the current shared scale. Setting it to False drops the element from the list
' and resets it to 1. Setting ScaleValue on any element, marked or not, stores the new factor in
' sm_CurrentScale and reapplies it to every marked element still alive. Elements marked later pick
' up the last factor set.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

Public Class GlobalScaleTransformBehaviour
    ''' <summary>
    ''' Holds weak references to the elements whose IsScaled is True. Dead entries are pruned only
    ''' when a new element is marked.
    ''' </summary>
    Private Shared sm_AttachedControls As List(Of WeakReference)
    Public Shared ReadOnly IsScaledProperty As DependencyProperty = DependencyProperty.RegisterAttached("IsScaled", GetType(Boolean), GetType(GlobalScaleTransformBehaviour), New UIPropertyMetadata(False, New PropertyChangedCallback(AddressOf IsScaledChanged)))

    Public Shared Function GetIsScaled(element As DependencyObject) As Boolean
        If element Is Nothing Then
            Throw New ArgumentNullException("element")
        End If
        Return CBool(element.GetValue(IsScaledProperty))
    End Function

    Public Shared Sub SetIsScaled(element As DependencyObject, value As Boolean)
        If element Is Nothing Then
            Throw New ArgumentNullException("element")
        End If
        element.SetValue(IsScaledProperty, value)
    End Sub

    Private Shared Sub IsScaledChanged(obj As DependencyObject, e As DependencyPropertyChangedEventArgs)
        Dim element As FrameworkElement = TryCast(obj, FrameworkElement)
        If element IsNot Nothing Then
            If Equals(e.NewValue, True) Then
                ' WPF raises this callback only when the value changes, so an element is not added
                ' twice. The list holds it weakly, so it keeps no closed window alive, and drops the
                ' elements already collected.
                sm_AttachedControls.RemoveAll(Function(w) Not w.IsAlive)
                sm_AttachedControls.Add(New WeakReference(element))
                element.LayoutTransform = New ScaleTransform(sm_CurrentScale, sm_CurrentScale)
            Else
                sm_AttachedControls.RemoveAll(Function(w) w.Target Is element)
                element.LayoutTransform = New ScaleTransform(1, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The default of 1.0 raises no callback, so until ScaleValue is first set the shared scale
    ''' stays at the 1.0 given to sm_CurrentScale.
    ''' </summary>
    Public Shared ReadOnly ScaleValueProperty As DependencyProperty = DependencyProperty.RegisterAttached("ScaleValue", GetType(Double), GetType(GlobalScaleTransformBehaviour), New UIPropertyMetadata(1.0, New PropertyChangedCallback(AddressOf ScaleValueChanged)))

    Public Shared Function GetScaleValue(element As DependencyObject) As Double
        If element Is Nothing Then
            Throw New ArgumentNullException("element")
        End If
        Return CDbl(element.GetValue(ScaleValueProperty))
    End Function

    Public Shared Sub SetScaleValue(element As DependencyObject, value As Double)
        If element Is Nothing Then
            Throw New ArgumentNullException("element")
        End If
        ' Setting the value an element already holds raises no change, so the shared scale is set here.
        If GetScaleValue(element) = value Then ScaleValueChanged(element, New DependencyPropertyChangedEventArgs(ScaleValueProperty, value, value))
        element.SetValue(ScaleValueProperty, value)
    End Sub

    Private Shared Sub ScaleValueChanged(obj As DependencyObject, e As DependencyPropertyChangedEventArgs)
        ' Off the application's dispatcher thread, nothing is rescaled and sm_CurrentScale keeps
        ' its old value.
        If Not Application.Current.Dispatcher.CheckAccess() Then
            Return
        End If
        sm_CurrentScale = CDbl(e.NewValue)
        SyncLock sm_AttachedControls
            ' ToList copies the live targets before the loop. OfType drops references whose
            ' element has been collected, since their Target is Nothing. For example, after
            ' ScaleValue becomes 1.5, each live marked element gets ScaleTransform(1.5, 1.5).
            For Each item As FrameworkElement In sm_AttachedControls.Select(Function(w) w.Target).OfType(Of FrameworkElement)().ToList()
                item.LayoutTransform = New ScaleTransform(sm_CurrentScale, sm_CurrentScale)
            Next
        End SyncLock
    End Sub

    Shared Sub New()
        sm_AttachedControls = New List(Of WeakReference)()
    End Sub
    ''' <summary>
    ''' Holds the last factor applied, which is read whenever an element is newly marked.
    ''' </summary>
    Private Shared sm_CurrentScale As Double = 1.0
End Class
