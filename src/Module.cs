internal partial class Module {
    /// <summary>
    /// These are native entry points bound with MethodImplOptions.Unmanaged and PreserveSig, so
    /// each returns the native value as is and no failure code is turned into an exception.
    /// SuppressUnmanagedCodeSecurity skips the per-call security stack walk.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void LockitRelease(std._Lockit* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Runtime.CompilerServices.SpecialName, System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe std._Lockit* LockitAcquire(std._Lockit* p0, int p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe sbyte* strcpy(sbyte* p0, sbyte* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int atoi(sbyte* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe uint strlen(sbyte* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe sbyte* fgets(sbyte* p0, int p1, _iobuf* p2);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe _iobuf* fopen(sbyte* p0, sbyte* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int fseek(_iobuf* p0, int p1, int p2);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe sbyte* strcat(sbyte* p0, sbyte* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int strcmp(sbyte* p0, sbyte* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int fclose(_iobuf* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void ThrowOutOfRange(std._String_base* p0);
    /// <summary>
    /// memcpy backs CopyChars and needs disjoint ranges. memmove backs MoveChars and handles
    /// overlapping ranges, which erasing inside one buffer needs.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void* memcpy(void* p0, void* p1, uint p2);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void* memmove(void* p0, void* p1, uint p2);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void ThrowLengthError(std._String_base* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void delete(void* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void __CxxUnregisterExceptionObject(void* p0, int p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void _CxxThrowException(void* p0, _s__ThrowInfo* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int __CxxRegisterExceptionObject(void* p0, void* p1);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern int __CxxQueryExceptionSize();
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int __CxxDetectRethrow(void* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe int __CxxExceptionFilter(void* p0, void* p1, int p2, void* p3);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void* DebugHeapAlloc(uint p0, std._DebugHeapTag_t* p1, sbyte* p2, int p3);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void free(void* p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern unsafe void* @new(uint p0);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig), System.Security.SuppressUnmanagedCodeSecurityAttribute]
    public static extern uint _WinMainCRTStartup();
    /// <summary>
    /// Copies exactly one byte and writes nothing after it.
    /// </summary>
    public static unsafe void AssignChar(sbyte* _Left, sbyte* _Right) {
        _Left[0] = _Right[0];
    }
    /// <summary>
    /// Copies _Count bytes with memcpy and returns _First1. The ranges must not overlap, so callers
    /// that shift bytes within one buffer use MoveChars instead.
    /// </summary>
    public static unsafe sbyte* CopyChars(sbyte* _First1, sbyte* _First2, uint _Count) {
        return (sbyte*)Module.memcpy(_First1, _First2, _Count);
    }
    /// <summary>
    /// Works like CopyChars but through memmove, so overlapping ranges copy correctly. StringErase
    /// and StringValErase rely on this to slide the tail of a buffer left.
    /// </summary>
    public static unsafe sbyte* MoveChars(sbyte* _First1, sbyte* _First2, uint _Count) {
        return (sbyte*)Module.memmove(_First1, _First2, _Count);
    }
    /// <summary>
    /// Nothing is copied here. The method only returns self for chaining.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.a* ContainerBaseAssign(std.a* self, std.a* other) {
        return self;
    }
    /// <summary>
    /// Views both debug-heap strings as std.x values, copies _Right into self through
    /// StringValAssign and returns self.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std._DebugHeapString* DebugHeapStringAssign(std._DebugHeapString* self, std._DebugHeapString* _Right) {
        StringValAssign(((std.x*)self), ((std.x*)_Right));
        return self;
    }
    /// <summary>
    /// Assignment is a transfer: after the call, _Right holds 0.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std._Timevec* TimevecAssign(std._Timevec* self, std._Timevec* _Right) {
        TimevecTransfer(self, _Right);
        return self;
    }
    /// <summary>
    /// Moves the single int held by _Right into self and zeroes _Right, so only self keeps the
    /// value. For example, self=3 and _Right=9 become self=9 and _Right=0.
    /// </summary>
    public static unsafe std._Timevec* TimevecTransfer(std._Timevec* self, std._Timevec* _Right) {
        ((int*)self)[0] = ((int*)_Right)[0];
        ((int*)_Right)[0] = 0;
        return self;
    }
    /// <summary>
    /// Copies the first int of _Right into self and passes it to LocaleAddRef, so both locales now
    /// hold the same value, with one LocaleAddRef call for the new holder.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.locale* LocaleAssign(std.locale* self, std.locale* _Right) {
        ((int*)self)[0] = ((int*)_Right)[0];
        LocaleAddRef((*((int*)self)));
        return self;
    }
    /// <summary>
    /// Marks the thread as a single-threaded apartment, which Windows Forms needs for COM-based
    /// features such as the clipboard, drag-and-drop and common dialogs. It then runs the message
    /// loop on a new Form1.
    /// </summary>
    public static unsafe int WinMain(HINSTANCE__* hInstance, HINSTANCE__* hPrevInstance, sbyte* lpCmdLine, int nCmdShow) {
        System.Threading.Thread.CurrentThread.ApartmentState = System.Threading.ApartmentState.STA;
        // Application.Run blocks until Form1 closes, and the exit code is then always 0.
        System.Windows.Forms.Application.Run(new MusicLibrary.Form1());
        return 0;
    }
    /// <summary>
    /// Layout used by the std.b and std.x helpers below: the bytes from offset 4 up to 20 hold up
    /// to 16 inline bytes. When the capacity int at offset 24 is 16 or more, they instead hold a
    /// heap-buffer pointer in their first four bytes. The int at offset 20 is the size.
    /// </summary>
    public static unsafe uint StringSize(std.b* self) {
        return (uint)((int*)(((sbyte*)self) + 20))[0];
    }
    /// <summary>
    /// Frees any heap buffer and puts the string back in its empty inline state, with capacity 15
    /// and size 0.
    /// </summary>
    public static unsafe void StringValRelease(std.x* self) {
        StringValTidy(self, true, 0);
    }
    /// <summary>
    /// Forwards to AllocatorAssign on the same object viewed as std.v, which copies nothing.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.w* DebugHeapAllocatorAssign(std.w* self, std.w* other) {
        AllocatorAssign(((std.v*)self), ((std.v*)other));
        return self;
    }
    /// <summary>
    /// Assigns to self the part of _Right that starts at _Roff and is at most _Count characters
    /// long, then returns self. For _Right "abcdef" with _Roff 2 and _Count 10, the count is
    /// clamped to 4 and self becomes "cdef".
    /// </summary>
    public static unsafe std.b* StringAssign(std.b* self, std.b* _Right, uint _Roff, uint _Count) {
        // _Roff may equal the size, which gives an empty result, but it may not exceed it.
        if (StringSize(_Right) < _Roff)
        {
            ThrowOutOfRange(((std._String_base*)self));
        }
        
        uint count = (StringSize(_Right) - _Roff);
        if (_Count < count)
        {
            count = _Count;
        }
        
        // Self-assignment cannot use CopyChars, since memcpy needs disjoint ranges, so two erases
        // keep the substring in place instead. The tail goes first so that the head offsets stay
        // valid: "abcdef" with _Roff 1 and _Count 3 becomes "abcd", then "bcd".
        if (self == _Right)
        {
            StringErase(self, (_Roff + count), StringNpos);
            StringErase(self, 0, _Roff);
        }
        else if (StringGrow(self, count, false))
        {
            // Reached only when StringGrow reports a nonzero count. For a count of 0, StringGrow
            // has already set the size to 0, which leaves self empty.
            CopyChars(StringMutablePtr(self), StringPtr(_Right) + (int)(_Roff), count);
            StringSetSize(self, count);
        }
        
        return self;
    }
    /// <summary>
    /// Returns the string to inline storage with capacity 15 and size _Newsize. When _Built is true
    /// and a heap buffer is in use, its first _Newsize bytes are copied inline and the buffer is
    /// released through Deallocate. _Newsize must fit inline; StringGrow passes at most 15 and
    /// StringValRelease passes 0.
    /// </summary>
    public static unsafe void StringTidy(std.b* self, bool _Built, uint _Newsize) {
        if (_Built && 16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            // The heap pointer must be read before the copy, because the copy overwrites the slot
            // at offset 4 that holds it.
            sbyte* ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
            if (0 < _Newsize)
            {
                CopyChars(((sbyte*)self) + 4, ptr, _Newsize);
            }
            
            // The block spans capacity + 1 bytes, but Deallocate does not use the count.
            Deallocate(((std.v*)self), ptr, (uint)((((int*)(((sbyte*)self) + 24))[0] + 1)));
        }
        
        ((int*)(((sbyte*)self) + 24))[0] = 15;
        StringSetSize(self, _Newsize);
    }
    /// <summary>
    /// With capacity 15, the characters sit inline at self + 4. With capacity 31, for example,
    /// offset 4 holds a pointer to the heap buffer.
    /// </summary>
    public static unsafe sbyte* StringPtr(std.b* self) {
        sbyte* ptr;
        if (16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
        }
        else
        {
            ptr = ((sbyte*)self) + 4;
        }
        
        return ptr;
    }
    /// <summary>
    /// Initialises the wrapped allocator from _Al. Because AllocatorAssign copies nothing, this
    /// only returns self.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.ad* WrapAllocatorInit(std.ad* self, std.v* _Al) {
        AllocatorAssign(((std.v*)self), _Al);
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.v* AllocatorAssign(std.v* self, std.v* other) {
        return self;
    }
    /// <summary>
    /// Follows the same steps as StringAssign on the std.x layout. It uses the StringVal helpers,
    /// so a trimmed buffer is released through the debug-heap path.
    /// </summary>
    public static unsafe std.x* StringValAssign(std.x* self, std.x* _Right, uint _Roff, uint _Count) {
        if (StringValSize(_Right) < _Roff)
        {
            ThrowOutOfRange(((std._String_base*)self));
        }
        
        uint count = (StringValSize(_Right) - _Roff);
        if (_Count < count)
        {
            count = _Count;
        }
        
        if (self == _Right)
        {
            StringValErase(self, (_Roff + count), StringValNpos);
            StringValErase(self, 0, _Roff);
        }
        else if (StringValGrow(self, count, false))
        {
            CopyChars(StringValMutablePtr(self), StringValPtr(_Right) + (int)(_Roff), count);
            StringValSetSize(self, count);
        }
        
        return self;
    }
    /// <summary>
    /// Same layout as StringTidy, but the heap block goes back through DeallocateDebugHeap (free)
    /// rather than Deallocate (delete). Keep each string kind on its own release path.
    /// </summary>
    public static unsafe void StringValTidy(std.x* self, bool _Built, uint _Newsize) {
        if (_Built && 16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            // The heap pointer must be read before the copy below overwrites its slot at offset 4.
            sbyte* ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
            if (0 < _Newsize)
            {
                CopyChars(((sbyte*)self) + 4, ptr, _Newsize);
            }
            
            DeallocateDebugHeap(((std.w*)self), ptr, (uint)((((int*)(((sbyte*)self) + 24))[0] + 1)));
        }
        
        ((int*)(((sbyte*)self) + 24))[0] = 15;
        StringValSetSize(self, _Newsize);
    }
    public static unsafe sbyte* StringValPtr(std.x* self) {
        sbyte* ptr;
        if (16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
        }
        else
        {
            ptr = ((sbyte*)self) + 4;
        }
        
        return ptr;
    }
    /// <summary>
    /// Works like WrapAllocatorInit for the debug-heap allocator, whose assignment also copies
    /// nothing.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    public static unsafe std.ae* WrapDebugHeapAllocatorInit(std.ae* self, std.w* _Al) {
        DebugHeapAllocatorAssign(((std.w*)self), _Al);
        return self;
    }
    /// <summary>
    /// Removes up to _Count characters starting at _Off by sliding the following characters left,
    /// then returns self. An _Off equal to the size is allowed and erases nothing.
    /// </summary>
    public static unsafe std.b* StringErase(std.b* self, uint _Off, uint _Count) {
        if ((uint)(((int*)(((sbyte*)self) + 20))[0]) < _Off)
        {
            ThrowOutOfRange(((std._String_base*)self));
        }
        
        // Clamps _Count to what remains after _Off, so a count that runs past the end erases
        // through the end.
        if ((uint)((((int*)(((sbyte*)self) + 20))[0] - (int)(_Off))) < _Count)
        {
            _Count = (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Off;
        }
        
        if (0 < _Count)
        {
            // The source and destination overlap, which is why MoveChars is used. For "abcdef"
            // with _Off 1 and _Count 2, the 3 bytes "def" move to index 1, giving "adef" with size
            // 4.
            MoveChars(StringMutablePtr(self) + (int)(_Off), StringMutablePtr(self) + ((int)(_Off) + (int)(_Count)), (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Off - _Count);
            uint newSize = (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Count;
            StringSetSize(self, newSize);
        }
        
        return self;
    }
    /// <summary>
    /// Prepares room for _Newsize characters and returns whether there is anything to copy, meaning
    /// _Newsize &gt; 0. Callers copy and set the size only when it returns true.
    /// </summary>
    public static unsafe bool StringGrow(std.b* self, uint _Newsize, bool _Trim) {
        if (StringMaxSize(self) < _Newsize)
        {
            ThrowLengthError(((std._String_base*)self));
        }
        
        // The capacity is too small, so the buffer is reallocated, passing the current size.
        if ((uint)(((int*)(((sbyte*)self) + 24))[0]) < _Newsize)
        {
            StringReallocate(self, _Newsize, (uint)(((int*)(((sbyte*)self) + 20))[0]));
        }
        else if (_Trim && _Newsize < 16)
        {
            uint keep;
            // Going back to inline storage keeps the smaller of the new size and the current size.
            // For example, a heap string of size 20 grown to 10 with trimming keeps 10 characters
            // inline and frees its heap block.
            if (_Newsize < (uint)(((int*)(((sbyte*)self) + 20))[0]))
            {
                keep = _Newsize;
            }
            else
            {
                keep = (uint)(((int*)(((sbyte*)self) + 20))[0]);
            }
            
            StringTidy(self, true, keep);
        }
        else if (_Newsize == 0)
        {
            // When neither growing nor trimming, an empty request only sets the size to 0 and
            // keeps the current buffer.
            StringSetSize(self, 0);
        }
        
        return 0 < _Newsize;
    }
    /// <summary>
    /// Makes the same inline-or-heap choice as StringPtr. Callers write through the result, so it
    /// must be fetched again after anything that changes the capacity.
    /// </summary>
    public static unsafe sbyte* StringMutablePtr(std.b* self) {
        sbyte* ptr;
        if (16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
        }
        else
        {
            ptr = ((sbyte*)self) + 4;
        }
        
        return ptr;
    }
    /// <summary>
    /// Releases the block with delete, to match AllocateChars; count is not used.
    /// </summary>
    public static unsafe void Deallocate(std.v* self, sbyte* _Ptr, uint count) {
        delete(_Ptr);
    }
    /// <summary>
    /// Applies the same clamping and tail shift as StringErase to the std.x layout.
    /// </summary>
    public static unsafe std.x* StringValErase(std.x* self, uint _Off, uint _Count) {
        if ((uint)(((int*)(((sbyte*)self) + 20))[0]) < _Off)
        {
            ThrowOutOfRange(((std._String_base*)self));
        }
        
        if ((uint)((((int*)(((sbyte*)self) + 20))[0] - (int)(_Off))) < _Count)
        {
            _Count = (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Off;
        }
        
        if (0 < _Count)
        {
            MoveChars(StringValMutablePtr(self) + (int)(_Off), StringValMutablePtr(self) + ((int)(_Off) + (int)(_Count)), (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Off - _Count);
            uint newSize = (uint)(((int*)(((sbyte*)self) + 20))[0]) - _Count;
            StringValSetSize(self, newSize);
        }
        
        return self;
    }
    public static unsafe uint StringValSize(std.x* self) {
        return (uint)((int*)(((sbyte*)self) + 20))[0];
    }
    /// <summary>
    /// Makes the same decisions as StringGrow, but trimming goes through StringValTidy, so a heap
    /// block is released with free rather than delete.
    /// </summary>
    public static unsafe bool StringValGrow(std.x* self, uint _Newsize, bool _Trim) {
        if (StringValMaxSize(self) < _Newsize)
        {
            ThrowLengthError(((std._String_base*)self));
        }
        
        if ((uint)(((int*)(((sbyte*)self) + 24))[0]) < _Newsize)
        {
            StringValReallocate(self, _Newsize, (uint)(((int*)(((sbyte*)self) + 20))[0]));
        }
        else if (_Trim && _Newsize < 16)
        {
            uint keep;
            if (_Newsize < (uint)(((int*)(((sbyte*)self) + 20))[0]))
            {
                keep = _Newsize;
            }
            else
            {
                keep = (uint)(((int*)(((sbyte*)self) + 20))[0]);
            }
            
            StringValTidy(self, true, keep);
        }
        else if (_Newsize == 0)
        {
            StringValSetSize(self, 0);
        }
        
        return 0 < _Newsize;
    }
    public static unsafe sbyte* StringValMutablePtr(std.x* self) {
        sbyte* ptr;
        if (16 <= (uint)(((int*)(((sbyte*)self) + 24))[0]))
        {
            ptr = (sbyte*)((int*)(((sbyte*)self) + 4))[0];
        }
        else
        {
            ptr = ((sbyte*)self) + 4;
        }
        
        return ptr;
    }
    /// <summary>
    /// Hands the block to FreeBlock; count is not used, since free needs only the pointer.
    /// </summary>
    public static unsafe void DeallocateDebugHeap(std.w* self, sbyte* _Ptr, uint count) {
        FreeBlock(_Ptr);
    }
    /// <summary>
    /// Returns one below the allocator limit, with a floor of 1. With the limit at uint.MaxValue,
    /// this gives 4294967295 - 1 = 4294967294.
    /// </summary>
    public static unsafe uint StringMaxSize(std.b* self) {
        uint maxSize = AllocatorMaxSize(((std.v*)self));
        uint result;
        // The floor stops maxSize - 1 from wrapping: with maxSize 0, the subtraction would give
        // uint.MaxValue.
        if (maxSize <= 1)
        {
            result = 1;
        }
        else
        {
            result = maxSize - 1;
        }
        
        return result;
    }
    /// <summary>
    /// Uses the same limit as StringMaxSize, computed from the same AllocatorMaxSize, so both
    /// string kinds share one cap.
    /// </summary>
    public static unsafe uint StringValMaxSize(std.x* self) {
        uint maxSize = AllocatorMaxSize(((std.v*)self));
        uint result;
        if (maxSize <= 1)
        {
            result = 1;
        }
        else
        {
            result = maxSize - 1;
        }
        
        return result;
    }
    public static unsafe sbyte* Allocate(std.v* self, uint _Count) {
        return AllocateChars(_Count, null);
    }
    /// <summary>
    /// maxCount is the constant uint.MaxValue, so the first branch is taken and the result is
    /// uint.MaxValue.
    /// </summary>
    public static unsafe uint AllocatorMaxSize(std.v* self) {
        uint maxCount = uint.MaxValue;
        uint result;
        if (0 < maxCount)
        {
            result = maxCount;
        }
        else
        {
            result = 1;
        }
        
        return result;
    }
    public static unsafe void FreeBlock(void* _Ptr) {
        // Skips free for a null pointer, so releasing an empty string's block does nothing.
        if (_Ptr != null)
        {
            free(_Ptr);
        }
    }
    /// <summary>
    /// sizeof(sbyte) is 1, so the request is exactly _Count bytes and the multiplication cannot
    /// overflow; hint is not used.
    /// </summary>
    public static unsafe sbyte* AllocateChars(uint _Count, sbyte* hint) {
        return (sbyte*)@new(_Count * sizeof(sbyte));
    }
}
