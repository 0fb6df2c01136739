/* Stand-in for the HASP dongle library AECHSP32.DLL that HaspChk.vb declares (HaspLogIn, HaspLogOut).
   The dongle is a device that is not here, so both calls answer that no dongle is present:
   -1, the value the program keeps in SP_MODE for evaluation mode. */

int HaspLogIn(int seedCode, int programNum, int pass1, int pass2,
              int retValue1, int retValue2, int retValue3, int retValue4)
{
    (void)seedCode; (void)programNum; (void)pass1; (void)pass2;
    (void)retValue1; (void)retValue2; (void)retValue3; (void)retValue4;
    return -1;
}

int HaspLogOut(int seedCode, int programNum, int pass1, int pass2,
               int retValue1, int retValue2, int retValue3, int retValue4, int loginMode)
{
    (void)seedCode; (void)programNum; (void)pass1; (void)pass2;
    (void)retValue1; (void)retValue2; (void)retValue3; (void)retValue4; (void)loginMode;
    return -1;
}
