Imports System.ComponentModel
Imports LMWebCreatorKernelRes11

Public Class FlashPropertyClassTests

    ''' <summary>
    ''' The wrapper must hide these four base properties from a property grid, although
    ''' ClassBasePropertiesObject itself leaves all four browsable, as the second assertion checks.
    ''' </summary>
    <Fact> Public Sub TheGridHidesTheLinkValuesThatCodeStillReads()
        Dim kernel As New CLMKernel(Path.GetTempPath())
        Dim obj As New CLMObject(kernel, "Flash1")
        Dim wrapper As New FlashPropertyClass(obj, New OBJFlash)
        Dim hidden As String() = {"Link", "ToolTip", "RollOver", "Event_Action"}
        Dim shown = TypeDescriptor.GetProperties(wrapper, {BrowsableAttribute.Yes}).Cast(Of PropertyDescriptor).Select(Function(p) p.Name)
        Assert.Empty(shown.Intersect(hidden))
        Assert.Equal(4, TypeDescriptor.GetProperties(New ClassBasePropertiesObject, {BrowsableAttribute.Yes}).Cast(Of PropertyDescriptor).Count(Function(p) hidden.Contains(p.Name)))

        ' A ToolTip set through the base type must still read back through the wrapper, so hiding
        ' it from the grid must not drop the value.
        CType(wrapper, ClassBasePropertiesObject).ToolTip = "tip"
        Assert.Equal("tip", wrapper.ToolTip)
    End Sub
End Class
