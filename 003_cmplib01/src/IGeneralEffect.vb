Public Interface IGeneralEffect
    ' this interface will have to be extended to any use of the generic effect class
    ' the ICE module calls this method, passing an arraylist as object values
    ' the generic member will have to recast the object to suit. 

    Sub Activate(ByRef args() As Object)
End Interface
