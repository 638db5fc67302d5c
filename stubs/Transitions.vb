' Stand-in for the Transitions animation library (not served here): Transition.run animates a
' public Integer, Double/Single or Color property of an object from its current value to a
' destination over the transition type's milliseconds, on a Windows Forms timer, with the easing
' the type's name says. Written from the callers in src/.
Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

Namespace Transitions

    ' How an animation runs: its length and the shape of its progress.
    Public Interface ITransitionType
        ' Length of the animation in milliseconds.
        ReadOnly Property Duration As Integer
        ' Maps time progress t (0..1) to value progress (0 at the start, 1 at the end; may pass 1
        ' on the way, as Bounce does).
        Function Ease(t As Double) As Double
    End Interface

    ' The length, kept, and the progress clamped to 0..1 before each type shapes it.
    Public MustInherit Class TransitionTypeBase
        Implements ITransitionType
        Private ReadOnly _ms As Integer
        Protected Sub New(transitionTime As Integer)
            _ms = Math.Max(0, transitionTime)
        End Sub
        Public ReadOnly Property Duration As Integer Implements ITransitionType.Duration
            Get
                Return _ms
            End Get
        End Property
        Public Function Ease(t As Double) As Double Implements ITransitionType.Ease
            Return Shape(Math.Max(0.0, Math.Min(1.0, t)))
        End Function
        Protected MustOverride Function Shape(t As Double) As Double
    End Class

    Public Class TransitionType_EaseInEaseOut
        Inherits TransitionTypeBase
        Public Sub New(transitionTime As Integer)
            MyBase.New(transitionTime)
        End Sub
        ' Slow start, fast middle, slow end (half a cosine wave).
        Protected Overrides Function Shape(t As Double) As Double
            Return (1.0 - Math.Cos(Math.PI * t)) / 2.0
        End Function
    End Class

    Public Class TransitionType_CriticalDamping
        Inherits TransitionTypeBase
        Public Sub New(transitionTime As Integer)
            MyBase.New(transitionTime)
        End Sub
        ' Fast approach that slows as it nears the end: 1 - e^(-5t), scaled to reach exactly 1.
        Protected Overrides Function Shape(t As Double) As Double
            Return (1.0 - Math.Exp(-5.0 * t)) / (1.0 - Math.Exp(-5.0))
        End Function
    End Class

    Public Class TransitionType_Bounce
        Inherits TransitionTypeBase
        Public Sub New(transitionTime As Integer)
            MyBase.New(transitionTime)
        End Sub
        ' Springs past the destination (about 13% at a third of the time), swings back a little,
        ' and settles exactly on it.
        Protected Overrides Function Shape(t As Double) As Double
            Return 1.0 - Math.Exp(-5.0 * t) * Math.Cos(3.0 * Math.PI * t) * (1.0 - t)
        End Function
    End Class

    Public Class TransitionType_Acceleration
        Inherits TransitionTypeBase
        Public Sub New(transitionTime As Integer)
            MyBase.New(transitionTime)
        End Sub
        ' Starts at rest and speeds up: t^2.
        Protected Overrides Function Shape(t As Double) As Double
            Return t * t
        End Function
    End Class

    Public Class TransitionType_Deceleration
        Inherits TransitionTypeBase
        Public Sub New(transitionTime As Integer)
            MyBase.New(transitionTime)
        End Sub
        ' Starts fast and slows to rest: 1 - (1 - t)^2.
        Protected Overrides Function Shape(t As Double) As Double
            Return 1.0 - (1.0 - t) * (1.0 - t)
        End Function
    End Class

    Public Class Transition

        Private Const TickMs As Integer = 15

        ' One running animation of one property of one object.
        Private Class Anim
            Public Target As Object
            Public Prop As PropertyInfo
            Public StartValue As Object
            Public EndValue As Object
            Public Kind As ITransitionType
            Public Clock As Stopwatch
            Public Timer As System.Windows.Forms.Timer
            Public Done As Boolean
        End Class

        ' Running animations; a new run on the same object and property replaces the old one.
        Private Shared ReadOnly Running As New List(Of Anim)
        Private Shared ReadOnly Gate As New Object

        ' Animates target.strPropertyName from its current value to destinationValue.
        Public Shared Sub run(target As Object, strPropertyName As String, destinationValue As Object, transitionMethod As ITransitionType)
            If target Is Nothing OrElse String.IsNullOrEmpty(strPropertyName) Then Return
            Dim prop As PropertyInfo = FindProperty(target, strPropertyName)
            If prop Is Nothing Then Return
            Dim finalValue As Object
            Try
                finalValue = ConvertTo(destinationValue, prop.PropertyType)
            Catch ex As Exception
                Return
            End Try

            Dim c As Control = TryCast(target, Control)
            If c IsNot Nothing Then
                Dim onOtherThread As Boolean
                Try
                    onOtherThread = c.InvokeRequired
                Catch ex As Exception
                    onOtherThread = False
                End Try
                If onOtherThread Then
                    ' Called off the control's thread: start it there.
                    Try
                        c.BeginInvoke(New Action(Sub() Start(target, prop, finalValue, transitionMethod)))
                    Catch ex As Exception
                        SetQuietly(target, prop, finalValue)
                    End Try
                    Return
                End If
                If Thread.CurrentThread.IsThreadPoolThread Then
                    ' A worker thread and no window to run a timer on: just put the end value.
                    SetQuietly(target, prop, finalValue)
                    Return
                End If
            End If
            Start(target, prop, finalValue, transitionMethod)
        End Sub

        Private Shared Sub Start(target As Object, prop As PropertyInfo, finalValue As Object, kind As ITransitionType)
            Dim a As New Anim With {.Target = target, .Prop = prop, .EndValue = finalValue, .Kind = kind}
            Try
                a.StartValue = prop.GetValue(target, Nothing)
            Catch ex As Exception
                Return
            End Try

            SyncLock Gate
                For Each old In Running.ToArray()
                    If ReferenceEquals(old.Target, target) AndAlso String.Equals(old.Prop.Name, prop.Name, StringComparison.OrdinalIgnoreCase) Then
                        StopAnim(old)
                    End If
                Next
                Running.Add(a)
            End SyncLock

            If Not CanInterpolate(prop.PropertyType) OrElse kind Is Nothing Then
                ' Nothing to blend between: put the end value at the first tick.
                a.Kind = New TransitionType_Acceleration(0)
            End If

            a.Clock = Stopwatch.StartNew()
            a.Timer = New System.Windows.Forms.Timer With {.Interval = TickMs}
            AddHandler a.Timer.Tick, Sub(s, e) Tick(a)
            a.Timer.Start()
        End Sub

        Private Shared Sub Tick(a As Anim)
            If a.Done Then Return
            Dim ms As Integer = a.Kind.Duration
            Dim elapsed As Double = a.Clock.Elapsed.TotalMilliseconds
            Dim last As Boolean = ms <= TickMs OrElse elapsed >= ms

            Dim c As Control = TryCast(a.Target, Control)
            If c IsNot Nothing AndAlso (c.IsDisposed OrElse c.Disposing) Then
                last = True
            Else
                Try
                    Dim value As Object = a.EndValue
                    If Not last Then value = Blend(a.StartValue, a.EndValue, a.Kind.Ease(elapsed / ms), a.Prop.PropertyType)
                    a.Prop.SetValue(a.Target, value, Nothing)
                Catch ex As Exception
                    last = True
                End Try
            End If

            If last Then
                SyncLock Gate
                    StopAnim(a)
                End SyncLock
            End If
        End Sub

        ' Call with Gate held.
        Private Shared Sub StopAnim(a As Anim)
            a.Done = True
            If a.Timer IsNot Nothing Then
                a.Timer.Stop()
                a.Timer.Dispose()
            End If
            Running.Remove(a)
        End Sub

        Private Shared Function FindProperty(target As Object, name As String) As PropertyInfo
            Dim flags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Try
                Dim p = target.GetType().GetProperty(name, flags)
                If p IsNot Nothing AndAlso p.CanWrite AndAlso p.CanRead Then Return p
                Return Nothing
            Catch ex As AmbiguousMatchException
                ' Hidden by a property of the same name further down: take the most derived one.
                Dim t As Type = target.GetType()
                Do While t IsNot Nothing
                    For Each p In t.GetProperties(flags Or BindingFlags.DeclaredOnly)
                        If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso p.CanWrite AndAlso p.CanRead AndAlso p.GetIndexParameters().Length = 0 Then Return p
                    Next
                    t = t.BaseType
                Loop
                Return Nothing
            End Try
        End Function

        Private Shared Function IsNumber(t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse
                t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) OrElse t Is GetType(Decimal)
        End Function

        Private Shared Function CanInterpolate(t As Type) As Boolean
            Return IsNumber(t) OrElse t Is GetType(Color)
        End Function

        Private Shared Function ConvertTo(value As Object, t As Type) As Object
            If value Is Nothing Then Return Nothing
            If t.IsInstanceOfType(value) Then Return value
            If t Is GetType(Color) Then
                If TypeOf value Is String Then Return ColorTranslator.FromHtml(CStr(value))
                Return Color.FromArgb(Convert.ToInt32(value))
            End If
            If IsNumber(t) AndAlso t IsNot GetType(Double) AndAlso t IsNot GetType(Single) AndAlso t IsNot GetType(Decimal) Then
                Return Convert.ChangeType(Math.Round(Convert.ToDouble(value)), t)
            End If
            Return Convert.ChangeType(value, t)
        End Function

        ' The value p of the way from a to b (p may pass 1 for Bounce).
        Private Shared Function Blend(a As Object, b As Object, p As Double, t As Type) As Object
            If a Is Nothing OrElse b Is Nothing Then Return b
            If t Is GetType(Color) Then
                Dim ca As Color = CType(a, Color), cb As Color = CType(b, Color)
                Return Color.FromArgb(Mix(ca.A, cb.A, p), Mix(ca.R, cb.R, p), Mix(ca.G, cb.G, p), Mix(ca.B, cb.B, p))
            End If
            Dim da As Double = Convert.ToDouble(a), db As Double = Convert.ToDouble(b)
            Return ConvertTo(da + (db - da) * p, t)
        End Function

        Private Shared Function Mix(a As Integer, b As Integer, p As Double) As Integer
            Dim v As Integer = CInt(Math.Round(a + (b - a) * p))
            Return Math.Max(0, Math.Min(255, v))
        End Function

        Private Shared Sub SetQuietly(target As Object, prop As PropertyInfo, value As Object)
            Try
                prop.SetValue(target, value, Nothing)
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Namespace
