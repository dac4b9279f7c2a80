' The shared class library of the parts; one file a class.
