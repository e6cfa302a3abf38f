''' <summary>
''' A call without parameters that Form1 hands to Invoke, so it runs on the form's thread.
''' </summary>
Public Delegate Sub InvokeDelegate2()
