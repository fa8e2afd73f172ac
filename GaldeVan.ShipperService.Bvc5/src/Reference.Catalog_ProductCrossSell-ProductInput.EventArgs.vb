' Holds the results of asynchronous web-service calls for catalog operations on cross-sells,
' product files, filters, images and inputs, with one event-args class per operation. Each class
' gets its values through a Friend constructor as an Object array, along with the error, the
' cancellation flag and the caller's state, and keeps that array as it is. Every property first
' calls RaiseExceptionIfNecessary, so reading a value after a failed or cancelled call throws
' instead of returning data. It then casts a fixed slot of the array: slot 0 holds the operation's
' return value, slot 1 an AuthenticationToken, and, only for the paged vault listing, slot 2 a row
' count. That slot order is a contract with whatever code builds the array, and a mismatch shows
' up as a cast or index exception only when a property is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Reports the end of an asynchronous cross-sell insert. DebuggerStepThrough makes the debugger
''' step over these members rather than into them, and the designer category makes Visual Studio
''' open the class as code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductCrossSell_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the result slots in the order the properties read them: index 0 for the call's return
    ''' value and index 1 for the AuthenticationToken. Nothing checks the array's length or contents
    ''' when it arrives.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend scope limits construction to the same assembly. The base constructor records the
    ''' error, the cancellation flag and the user state, which RaiseExceptionIfNecessary consults on
    ''' every property read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Only the array reference is stored, so later writes to the same array by its creator
        ' show up through the properties.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' When Error is set, this throws a TargetInvocationException that wraps it; when
            ' Cancelled is True, it throws an InvalidOperationException. Either way, slot 0 is
            ' never read after a failed or cancelled call.
            Me.RaiseExceptionIfNecessary
            ' Under VB conversion, a Nothing slot yields False and a boxed number yields True
            ' unless it is zero. So False alone does not prove the service answered no.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' This is read independently of Result. If slot 1 holds anything other than an
            ' AuthenticationToken or Nothing, it throws InvalidCastException here; Nothing is
            ' returned as is.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Uses the same two-slot layout as the insert args above, for the delete-by-product-id call: a
''' Boolean at index 0 and the token at index 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductCrossSell_DeleteByProductIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' A results array with fewer than two elements is accepted without complaint. The problem
    ''' appears only when a property indexes the missing slot and gets an IndexOutOfRangeException.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' The guard runs on each read rather than once, so a handler that reads Result twice
            ' after an error gets the exception both times.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Result here is a single ProductFile, which is a reference type. An empty slot 0 therefore comes
''' back as Nothing rather than a default value, and callers must test for it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFile
        Get
            Me.RaiseExceptionIfNecessary
            ' This is a checked reference cast: an object of any class other than ProductFile or a
            ' subclass in slot 0 raises InvalidCastException.
            Return CType(Me.results(0),ProductFile)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Has the same shape as the single-file lookup above, but the two classes are distinct types, so a
''' handler written for one cannot receive the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_FindByBvinAndProductBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFile
        Get
            ' Because the guard comes before the cast, a failed call surfaces as the recorded
            ' error rather than as a cast failure on whatever slot 0 happens to hold.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),ProductFile)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Reports several ProductFile records at once, held as one array in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_FindByProductIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFile()
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast returns the stored array itself, not a copy. A handler that replaces an
            ' element therefore changes it for every later reader of Result.
            Return CType(Me.results(0),ProductFile())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Result is an array of strings rather than of records; the token still sits at index 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_FindByFileNameAndDescriptionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 0 must actually be a String array or Nothing. An Object array that merely
            ' contains strings is a different runtime type, and this cast throws
            ' InvalidCastException for it.
            Return CType(Me.results(0),String())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Reports a Boolean outcome plus the token for a product-file insert, laid out like the cross-sell
''' insert args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Example: after a cancelled call, Cancelled is True, so this line throws
            ' InvalidOperationException even if slot 0 already holds True.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Update completion with the same Boolean-plus-token layout.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' On success the exception argument is Nothing. Only a non-Nothing exception or a True
    ''' cancelled flag makes the properties throw.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Save completion. Result and token are separate reads of index 0 and index 1, and they can be
''' read in either order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_SaveCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed String such as "True" or "1" also converts under VB rules. Text that is
            ' neither a Boolean word nor a number throws InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Delete completion with the Boolean-plus-token layout.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token read is guarded too, so a handler that only wants the token still cannot
            ' read it after a failed call.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Result is an array of the FileInfo type this service declares, taken from slot 0 without any
''' filtering.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_GetAllFilesInVaultCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As FileInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing in slot 0 comes back as Nothing rather than as an empty array, so loops
            ' over Result need a null test first.
            Return CType(Me.results(0),FileInfo())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' This is the only class here with a third slot: the paged listing also returns an Integer,
''' exposed as rowCount.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_GetAllFilesInVault_WithPagingCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Three slots, indexes 0 to 2, are read from this array. With a two-element array, Result and
    ''' token still work, but rowCount throws IndexOutOfRangeException.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As FileInfo()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),FileInfo())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property rowCount() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Example: a boxed 57 in slot 2 yields 57, while Nothing yields 0. So a zero here
            ' cannot tell an empty count from a missing one.
            Return CType(Me.results(2),Integer)
        End Get
    End Property
End Class

''' <summary>
''' Integer-valued completion: slot 0 carries the count and slot 1 the token.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_GetRowCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' CType from Object goes through the VB runtime conversion, so a boxed Long or the
            ' string "42" also converts. A value above Integer.MaxValue throws OverflowException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Another Integer-valued completion with the same two slots as the row-count args above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_GetFileCountCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Fractional values round to even, so a boxed Double 2.5 becomes 2 and 3.5 becomes 4.
            ' Nothing becomes 0.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for removing a product association from a file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_RemoveAssociatedProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Example: a boxed Integer 0 gives False and 5 gives True, so numeric replies are
            ' accepted as well as real Booleans.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for adding a product association, the counterpart of the removal args above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_AddAssociatedProductCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The array is stored without validation, so whether slot 0 really holds a Boolean is
        ' first checked when Result is read.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for saving a file; its layout matches the other Boolean args in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_SaveFileCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1 is read on each access without caching, so repeated reads return the same
            ' stored token object.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for setting minutes on a product file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_SetMinutesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' The check runs before the read, so a cancelled call reports cancellation instead of
            ' a False produced from an empty slot.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Result is typed as the FileStream type this service declares and is cast like any other
''' reference type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFile_GetPhysicalFileCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As FileStream
        Get
            Me.RaiseExceptionIfNecessary
            ' The getter only casts: it neither opens nor inspects the object, and a Nothing slot
            ' is returned as Nothing.
            Return CType(Me.results(0),FileStream)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for a filter insert.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' No member assigns the field again after this line, so the array stays fixed for the
        ' object's lifetime.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for a filter update.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' The value comes straight from slot 0 with no caching, so a change to that slot by
            ' the array's creator alters later reads.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for a filter delete.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A boxed Boolean unboxes directly, and other values go through the VB conversion
            ' rules described for the Boolean args above.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Single ProductFilter lookup by bvin. An unmatched lookup that leaves slot 0 empty returns
''' Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFilter
        Get
            Me.RaiseExceptionIfNecessary
            ' An object that is not a ProductFilter in slot 0 raises InvalidCastException at this
            ' point, not at construction.
            Return CType(Me.results(0),ProductFilter)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Single ProductFilter lookup by name, with the same shape as the bvin lookup above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_FindByNameCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFilter
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the same object reference on each read; changes made by one handler are
            ' visible to the next.
            Return CType(Me.results(0),ProductFilter)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' All filters, returned together as one array in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductFilter_FindAllFiltersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductFilter()
        Get
            Me.RaiseExceptionIfNecessary
            ' The array is returned without copying or null replacement, so callers must handle
            ' Nothing as well as a zero-length array.
            Return CType(Me.results(0),ProductFilter())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Single ProductImage lookup by bvin.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductImage
        Get
            Me.RaiseExceptionIfNecessary
            ' A reference cast, so Nothing passes through and any other type throws
            ' InvalidCastException.
            Return CType(Me.results(0),ProductImage)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' ProductImage records for a product, held as one array in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_FindByProductIdCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductImage()
        Get
            Me.RaiseExceptionIfNecessary
            ' The stored array is handed out itself, so sorting or editing it in one handler
            ' affects every later reader.
            Return CType(Me.results(0),ProductImage())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for an image delete.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_DeleteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for an image insert.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_InsertCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot reads as False here, the same as an explicit False from the service.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Boolean completion for an image update.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_UpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            ' The token is guarded like Result, so a failed update hides both values.
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Clone completion that returns a ProductImage rather than a Boolean.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductImage_CloneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductImage
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the object found in slot 0; no further copy is made here, so this image and
            ' any other holder of that reference share it.
            Return CType(Me.results(0),ProductImage)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Completion that returns the input type names as a String array in slot 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductInput_GetProductInputTypesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String()
        Get
            Me.RaiseExceptionIfNecessary
            ' Only a real String array or Nothing passes this cast; any other array type throws
            ' InvalidCastException.
            Return CType(Me.results(0),String())
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class

''' <summary>
''' Single ProductInput lookup by bvin, with the token at index 1 as in every class in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Catalog_ProductInput_FindByBvinCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ProductInput
        Get
            Me.RaiseExceptionIfNecessary
            ' A reference cast: Nothing is returned as is, and an object of another type throws
            ' InvalidCastException.
            Return CType(Me.results(0),ProductInput)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property token() As AuthenticationToken
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),AuthenticationToken)
        End Get
    End Property
End Class
