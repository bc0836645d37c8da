' The Stubs assembly: stand-ins for the outside libraries and Windows DLLs that this machine cannot have
' (see README.md). Each file says at its top what it stands in for.
