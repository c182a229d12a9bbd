/*
 * Stand-in for the Microsoft Access ODBC driver, which this machine cannot have.
 *
 * Registered with unixODBC as "Microsoft Access Driver (*.mdb, *.accdb)", it hands every ODBC
 * call on to Debian's SQLite3 ODBC driver (libsqliteodbc), against which it is linked, so
 * PortBytes.accdb is an SQLite file made from src/PortBytes.sql. Only SQLDriverConnect is its
 * own: the Access connection string names the file with Dbq=<path>, the SQLite driver with
 * Database=<path>, and the path here takes '/' where the program writes '\'.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sql.h>
#include <sqlext.h>

typedef SQLRETURN (*DriverConnectFn)(SQLHDBC, SQLHWND, SQLCHAR *, SQLSMALLINT, SQLCHAR *,
                                     SQLSMALLINT, SQLSMALLINT *, SQLUSMALLINT);

SQLRETURN SQL_API SQLDriverConnect(SQLHDBC hdbc, SQLHWND hwnd, SQLCHAR *connIn,
                                   SQLSMALLINT connInLength, SQLCHAR *connOut,
                                   SQLSMALLINT connOutMax, SQLSMALLINT *connOutLength,
                                   SQLUSMALLINT completion)
{
    DriverConnectFn sqliteConnect = (DriverConnectFn)dlsym(RTLD_NEXT, "SQLDriverConnect");
    size_t length = connInLength == SQL_NTS ? strlen((char *)connIn) : (size_t)connInLength;
    /* "Database=" is one character longer than "Dbq=" for each Dbq= in the string */
    char *conn = malloc(length * 2 + 1);
    size_t out = 0;

    for (size_t i = 0; i < length;) {
        if ((i == 0 || connIn[i - 1] == ';') && strncasecmp((char *)connIn + i, "Dbq=", 4) == 0) {
            memcpy(conn + out, "Database=", 9);
            out += 9;
            for (i += 4; i < length && connIn[i] != ';'; i++)
                conn[out++] = connIn[i] == '\\' ? '/' : connIn[i];
        } else {
            conn[out++] = connIn[i++];
        }
    }
    conn[out] = '\0';

    SQLRETURN ret = sqliteConnect(hdbc, hwnd, (SQLCHAR *)conn, SQL_NTS, connOut, connOutMax,
                                  connOutLength, completion);
    free(conn);
    return ret;
}
