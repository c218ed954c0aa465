@echo off
rem Runs the PAR tool (%1) with its action (%2) on a set (%3) and writes its output into the file %4.
%1 %2 %3 > %4
