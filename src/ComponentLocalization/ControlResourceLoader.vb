' Reapplies localized designer resources at runtime to an already built form, control or
' component. It picks the embedded resource stream by the current thread's culture and gathers its
' keys, then collects the target's instance fields. For each field object it applies resources
' under that object's resolved name, including indexed entries for designer content lists, and
' finally applies the target's own entries. Layout is suspended on the target and on nested
' containers throughout. Every exception is swallowed, so a failure leaves the target partly
' updated without notice.
Imports System.Reflection
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading

Namespace ComponentLocalization
Public Class ControlResourceLoader


    Public Shared Sub load_resources(ByVal target As Object)
        Try
            Dim t As Type, f() As FieldInfo, m As MethodInfo, rm As ComponentResourceManager
            ' Layout is suspended before any early Return below, and the Finally block resumes it
            ' in every case.
            If TypeOf target Is Control Then DirectCast(target, Control).SuspendLayout()

            Try
                t = target.GetType

                m = Nothing

                Dim asm As Assembly = t.Assembly
                ' For type "App.MainForm" under culture "de-DE" this first tries
                ' "App.MainForm.de-DE.resources", then the neutral "App.MainForm.resources". No
                ' parent culture such as "de" is tried here, and when neither stream exists
                ' nothing is changed.
                Dim rmname As String = t.FullName & "." & Thread.CurrentThread.CurrentCulture.Name & ".resources"
                Dim s As System.IO.Stream = asm.GetManifestResourceStream(rmname)
                If s Is Nothing Then s = asm.GetManifestResourceStream(t.FullName & ".resources")

                If s Is Nothing Then Return
                Dim rs As ResourceSet = New ResourceSet(s)
                Dim e As IDictionaryEnumerator = rs.GetEnumerator

                ' The key table only answers whether a key exists, for list items and
                ' AutoScaleDimensions; the values themselves are read through the resource manager
                ' created below.
                Dim keys As New Hashtable
                While e.MoveNext
                    keys.Add(e.Key, e.Value)
                End While
                rs.Close()

                If keys.Count = 0 Then Return


                ' A Component target contributes fields of its own type and of every base type up
                ' to, but not including, Component. They are gathered in two passes, one to count
                ' and one to fill an exactly sized array, so a count of 0 yields an empty array.
                If TypeOf target Is Component Then
                    Dim v As Type, sz As Integer = 0
                    v = t
                    While v IsNot Nothing
                        Dim ff() As FieldInfo = v.GetFields(BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                        sz += ff.Length
                        v = v.BaseType
                        If v Is GetType(Component) Then Exit While
                    End While

                    f = New FieldInfo(sz - 1) {}

                    v = t : sz = 0
                    While v IsNot Nothing
                        Dim ff() As FieldInfo = v.GetFields(BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                        For i As Integer = 0 To ff.Length - 1
                            f(sz) = ff(i)
                            sz += 1
                        Next
                        v = v.BaseType
                        If v Is GetType(Component) Then Exit While
                    End While

                Else
                    ' Any other object contributes only the fields declared on its own type.
                    f = t.GetFields(BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                End If

                ' Only child controls that themselves hold controls are suspended; the final loop
                ' resumes exactly those, under the same test, in reverse order.
                For fi As Integer = 0 To f.Length - 1
                    Dim ff As FieldInfo = f(fi)
                    If ff.FieldType.IsClass Then
                        Dim value As Object = ff.GetValue(target)
                        If value IsNot Nothing AndAlso TypeOf value Is Control Then
                            Dim c As Control = DirectCast(value, Control)
                            If c.Controls.Count > 0 Then c.SuspendLayout()
                        End If
                    End If
                Next

                rm = New ComponentResourceManager(t)

                For fi As Integer = 0 To f.Length - 1
                    Dim ff As FieldInfo = f(fi)
                    ' Value-type fields and fields marked NonSerialized are skipped.
                    If Not ff.IsNotSerialized AndAlso ff.FieldType.IsClass Then
                        Dim value As Object = ff.GetValue(target)
                        If value IsNot Nothing Then
                            Dim pname As PropertyInfo = value.GetType.GetProperty("Name", GetType(String))

                            Dim name As String = Nothing
                            If pname IsNot Nothing Then
                                Try
                                    name = DirectCast(pname.GetValue(value, Nothing), String)
                                Catch
                                End Try
                            End If

                            ' When Name is missing or empty, the target's own properties are
                            ' searched for a parameterless getter that returns this very instance
                            ' and whose return type equals the object's exact type. For a
                            ' WithEvents field stored as "_okButton" behind property "okButton",
                            ' this yields "okButton", the name the designer keys use.
                            If name Is Nothing OrElse name = "" Then
                                Dim pp() As PropertyInfo = t.GetProperties(BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                                For pidx As Integer = 0 To pp.Length - 1
                                    m = pp(pidx).GetGetMethod(True)
                                    If m IsNot Nothing AndAlso m.ReturnType Is value.GetType AndAlso m.GetParameters.Length = 0 Then
                                        Dim rValue As Object = m.Invoke(target, Nothing)
                                        If rValue Is value Then
                                            name = pp(pidx).Name
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If

                            If name Is Nothing OrElse name = "" Then name = ff.Name

                            If name IsNot Nothing AndAlso Not (name = "") Then
                                rm.ApplyResources(value, name)
                                Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value)

                                For pi As Integer = 0 To props.Count - 1
                                    Dim pd As PropertyDescriptor = props(pi)
                                    If pd.SerializationVisibility = DesignerSerializationVisibility.Content Then
                                        Dim obj As Object = pd.GetValue(value)
                                        If TypeOf obj Is IList Then
                                            For idx As Integer = 0 To DirectCast(obj, IList).Count - 1
                                                ' Index 0 uses "name.Property" and later indexes
                                                ' append the number, so the Items of "combo1" read
                                                ' "combo1.Items", "combo1.Items1", "combo1.Items2".
                                                ' Only existing positions are replaced, the list
                                                ' never grows, and a failed assignment is ignored.
                                                Dim loc As String = name & "."c & pd.Name
                                                If idx > 0 Then loc += idx.ToString
                                                If keys.ContainsKey(loc) Then
                                                    Dim itm As Object = rm.GetObject(loc)
                                                    Try
                                                        DirectCast(obj, IList)(idx) = itm
                                                    Catch
                                                    End Try
                                                End If
                                            Next
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next

                Try
                    ' Keys prefixed "$this" hold the target's own properties; a failure here is
                    ' ignored so the later steps still run.
                    rm.ApplyResources(target, "$this")
                Catch
                End Try

                If keys.ContainsKey("$this.AutoScaleDimensions") Then
                    Dim o As Object = rm.GetObject("$this.AutoScaleDimensions")
                    ' The resource holds a Size while the property takes a SizeF, so the width and
                    ' height are copied into a new SizeF.
                    If TypeOf o Is Size Then
                        DirectCast(target, ContainerControl).AutoScaleDimensions = _
                          New SizeF(DirectCast(o, Size).Width, DirectCast(o, Size).Height)
                    End If
                End If

                ' Each suspended container gets ResumeLayout(False) followed by PerformLayout, so
                ' it lays out once with all new values in place.
                For fi As Integer = f.Length - 1 To 0 Step -1
                    Dim ff As FieldInfo = f(fi)
                    If ff.FieldType.IsClass Then
                        Dim value As Object = ff.GetValue(target)
                        If value IsNot Nothing AndAlso TypeOf value Is Control Then
                            Dim c As Control = DirectCast(value, Control)
                            If c.Controls.Count > 0 Then
                                c.ResumeLayout(False) : c.PerformLayout()
                            End If
                        End If
                    End If
                Next


            Finally
                ' The target itself is resumed without an immediate layout pass.
                If TypeOf target Is Control Then DirectCast(target, Control).ResumeLayout(False)
            End Try

        Catch
        End Try
    End Sub


End Class
End Namespace
